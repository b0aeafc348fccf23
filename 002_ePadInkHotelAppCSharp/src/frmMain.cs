/*
 * Runs a hotel check-in questionnaire on a signature pad and mirrors the answers on the form.
 * Loading the form opens the pad, shows the first screen bitmap and registers tappable rectangles.
 * Pad1_OnHandleData passes each event ID and the screen it came from to a Clicked* handler, which
 * ticks a radio button and loads the next screen. The screen IDs form a chain: Q1 goes to TC or
 * Q2, and Q2 goes to PAPER or Q3, then Q4. Handwriting from PAPER, Q3 and Q4 is saved beside the
 * executable and shown in picture boxes; after Q4 the pad closes and on-form signature capture
 * starts.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.IO; 

namespace ePadInk_HotelApp_CSharp 
{
	/// <summary>
	/// One form holds the whole flow: the pad connection, the screen state carried by the pad's
	/// screen IDs, and the saved answer bitmaps.
	/// </summary>
	public class frmMain : System.Windows.Forms.Form
	{
        /// <summary>
        /// Caption used by every error message box in this form.
        /// </summary>
        private const string __MSGBOX_CAPTION = "ePadInk SDK - Hotel Application (CSharp Sample)";

        /// <summary>
        /// Event IDs registered with SetEventRect and returned as e.eventID; Pad1_OnHandleData
        /// switches on them, so each must be distinct.
        /// </summary>
        private const int ID_YES = 10;
        private const int ID_NO = 11;
        private const int ID_TRADITIONAL = 12;
        private const int ID_CONTINENTAL = 13;
        private const int ID_NEXT = 14;
        private const int ID_TEXT = 15;

        /// <summary>
        /// Screen IDs passed as the third argument of SetBitmap and returned as e.screenID. They
        /// let one event mean different things: ID_YES on Q1 leads to TC, but on Q2 it leads to
        /// PAPER.
        /// </summary>
        private const int Q1 = 100;
        private const int TC = 101;
        private const int Q2 = 102;
        private const int PAPER = 103;
        private const int Q3 = 104;
        private const int Q4 = 105;

        private System.Windows.Forms.Button btnReset;
        private System.Windows.Forms.GroupBox grpMain;
        private System.Windows.Forms.PictureBox pbCarReg;
        private System.Windows.Forms.PictureBox pbNationality;
        private System.Windows.Forms.PictureBox pbPaper;
        private System.Windows.Forms.GroupBox grpQues1_2;
        private System.Windows.Forms.RadioButton rdoQues1Cont;
        private System.Windows.Forms.RadioButton rdoQues1Trad;
        private System.Windows.Forms.GroupBox grpQues2;
        private System.Windows.Forms.RadioButton rdoQues2No;
        private System.Windows.Forms.RadioButton rdoQues2Yes;
        private System.Windows.Forms.GroupBox grpQues1_1;
        private System.Windows.Forms.RadioButton rdoQues1No;
        private System.Windows.Forms.RadioButton rdoQues1Yes;
        private System.Windows.Forms.Label lblSignature;
        private System.Windows.Forms.Label lblQues4;
        private System.Windows.Forms.Label lblQues3;
        private System.Windows.Forms.Label lblQues2_2;
        private System.Windows.Forms.Label lblQues2_1;
        private System.Windows.Forms.Label lblQues1;
        /// <summary>
        /// Form-side signature capture, started only after the last pad screen is finished.
        /// </summary>
        private AxeSign3.AxesCapture esCapture1;
        /// <summary>
        /// Designer sets this control invisible and 40x40; it is used only through its methods and
        /// its OnHandleData event.
        /// </summary>
        private AxEPADINKCTRLLib.AxPad Pad1;
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

        /// <summary>
        /// Each array holds four ints in the order SetEventRect and SetInkRgn take them. They are
        /// filled once in frmMain_Load and reused each time a screen is loaded, so Restart needs no
        /// reinitialisation.
        /// </summary>
        private int[] rcYes, rcNo, rcTraditional, rcContinental, rcNext, rcText;
        /// <summary>
        /// Holds the value returned by OpenConnection; the handlers treat nonzero as an open pad.
        /// It is set to 0 just before the Q4 close.
        /// </summary>
        private long IsConOpened;
        /// <summary>
        /// Kept in fields so Restart and Closing can detach and dispose them before deleting their
        /// files, because a Bitmap built from a file keeps that file locked.
        /// </summary>
        private Bitmap bmpPaper, bmpQ3;

        private GroupBox grpSigDraw;
        private NumericUpDown txtThickness;
        private RadioButton rdoThickness;
        private RadioButton rdoAlias;
        /// <summary>
        /// Same role as bmpPaper and bmpQ3, for the Q4 answer file.
        /// </summary>
        private Bitmap bmpQ4;

		public frmMain()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
		}
		
		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmMain));
            btnReset = new System.Windows.Forms.Button();
            grpMain = new System.Windows.Forms.GroupBox();
            grpSigDraw = new System.Windows.Forms.GroupBox();
            txtThickness = new System.Windows.Forms.NumericUpDown();
            rdoThickness = new System.Windows.Forms.RadioButton();
            rdoAlias = new System.Windows.Forms.RadioButton();
            Pad1 = new AxEPADINKCTRLLib.AxPad();
            esCapture1 = new AxeSign3.AxesCapture();
            pbCarReg = new System.Windows.Forms.PictureBox();
            pbNationality = new System.Windows.Forms.PictureBox();
            pbPaper = new System.Windows.Forms.PictureBox();
            grpQues1_2 = new System.Windows.Forms.GroupBox();
            rdoQues1Cont = new System.Windows.Forms.RadioButton();
            rdoQues1Trad = new System.Windows.Forms.RadioButton();
            grpQues2 = new System.Windows.Forms.GroupBox();
            rdoQues2No = new System.Windows.Forms.RadioButton();
            rdoQues2Yes = new System.Windows.Forms.RadioButton();
            grpQues1_1 = new System.Windows.Forms.GroupBox();
            rdoQues1No = new System.Windows.Forms.RadioButton();
            rdoQues1Yes = new System.Windows.Forms.RadioButton();
            lblSignature = new System.Windows.Forms.Label();
            lblQues4 = new System.Windows.Forms.Label();
            lblQues3 = new System.Windows.Forms.Label();
            lblQues2_2 = new System.Windows.Forms.Label();
            lblQues2_1 = new System.Windows.Forms.Label();
            lblQues1 = new System.Windows.Forms.Label();
            grpMain.SuspendLayout();
            grpSigDraw.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(txtThickness)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(Pad1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(esCapture1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(pbCarReg)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(pbNationality)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(pbPaper)).BeginInit();
            grpQues1_2.SuspendLayout();
            grpQues2.SuspendLayout();
            grpQues1_1.SuspendLayout();
            this.SuspendLayout();
            // 
            // btnReset
            // 
            btnReset.Location = new System.Drawing.Point(198, 532);
            btnReset.Name = "btnReset";
            btnReset.Size = new System.Drawing.Size(75, 23);
            btnReset.TabIndex = 1;
            btnReset.Text = "&Restart";
            btnReset.Click += new System.EventHandler(this.btnReset_Click);
            // 
            // grpMain
            // 
            grpMain.Controls.Add(grpSigDraw);
            grpMain.Controls.Add(Pad1);
            grpMain.Controls.Add(esCapture1);
            grpMain.Controls.Add(pbCarReg);
            grpMain.Controls.Add(pbNationality);
            grpMain.Controls.Add(pbPaper);
            grpMain.Controls.Add(grpQues1_2);
            grpMain.Controls.Add(grpQues2);
            grpMain.Controls.Add(grpQues1_1);
            grpMain.Controls.Add(lblSignature);
            grpMain.Controls.Add(lblQues4);
            grpMain.Controls.Add(lblQues3);
            grpMain.Controls.Add(lblQues2_2);
            grpMain.Controls.Add(lblQues2_1);
            grpMain.Controls.Add(lblQues1);
            grpMain.Location = new System.Drawing.Point(8, 0);
            grpMain.Name = "grpMain";
            grpMain.Size = new System.Drawing.Size(456, 526);
            grpMain.TabIndex = 2;
            grpMain.TabStop = false;
            // 
            // grpSigDraw
            // 
            grpSigDraw.Controls.Add(txtThickness);
            grpSigDraw.Controls.Add(rdoThickness);
            grpSigDraw.Controls.Add(rdoAlias);
            grpSigDraw.Location = new System.Drawing.Point(21, 473);
            grpSigDraw.Name = "grpSigDraw";
            grpSigDraw.Size = new System.Drawing.Size(419, 41);
            grpSigDraw.TabIndex = 26;
            grpSigDraw.TabStop = false;
            grpSigDraw.Text = "Signature Drawing";
            // 
            // txtThickness
            // 
            txtThickness.Enabled = false;
            txtThickness.Location = new System.Drawing.Point(255, 18);
            txtThickness.Maximum = new decimal(new int[] {
            9,
            0,
            0,
            0});
            txtThickness.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            txtThickness.Name = "txtThickness";
            txtThickness.ReadOnly = true;
            txtThickness.Size = new System.Drawing.Size(37, 20);
            txtThickness.TabIndex = 2;
            txtThickness.Value = new decimal(new int[] {
            2,
            0,
            0,
            0});
            // 
            // rdoThickness
            // 
            rdoThickness.AutoSize = true;
            rdoThickness.Location = new System.Drawing.Point(159, 18);
            rdoThickness.Name = "rdoThickness";
            rdoThickness.Size = new System.Drawing.Size(96, 17);
            rdoThickness.TabIndex = 1;
            rdoThickness.TabStop = true;
            rdoThickness.Text = "Use Thickness";
            rdoThickness.UseVisualStyleBackColor = true;
            // 
            // rdoAlias
            // 
            rdoAlias.AutoSize = true;
            rdoAlias.Checked = true;
            rdoAlias.Location = new System.Drawing.Point(31, 18);
            rdoAlias.Name = "rdoAlias";
            rdoAlias.Size = new System.Drawing.Size(110, 17);
            rdoAlias.TabIndex = 0;
            rdoAlias.TabStop = true;
            rdoAlias.Text = "Use Anti - Aliasing";
            rdoAlias.UseVisualStyleBackColor = true;
            rdoAlias.CheckedChanged += new System.EventHandler(this.rdoAlias_CheckedChanged);
            // 
            // Pad1
            // 
            Pad1.Enabled = true;
            Pad1.Location = new System.Drawing.Point(216, 384);
            Pad1.Name = "Pad1";
            Pad1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("Pad1.OcxState")));
            Pad1.Size = new System.Drawing.Size(40, 40);
            Pad1.TabIndex = 25;
            Pad1.Visible = false;
            Pad1.OnHandleData += new AxEPADINKCTRLLib._IPadEvents_OnHandleDataEventHandler(this.Pad1_OnHandleData);
            // 
            // esCapture1
            // 
            esCapture1.Enabled = true;
            esCapture1.Location = new System.Drawing.Point(264, 384);
            esCapture1.Name = "esCapture1";
            esCapture1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("esCapture1.OcxState")));
            esCapture1.Size = new System.Drawing.Size(176, 88);
            esCapture1.TabIndex = 0;
            // 
            // pbCarReg
            // 
            pbCarReg.BackColor = System.Drawing.SystemColors.ControlLightLight;
            pbCarReg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            pbCarReg.Location = new System.Drawing.Point(272, 312);
            pbCarReg.Name = "pbCarReg";
            pbCarReg.Size = new System.Drawing.Size(170, 60);
            pbCarReg.TabIndex = 23;
            pbCarReg.TabStop = false;
            // 
            // pbNationality
            // 
            pbNationality.BackColor = System.Drawing.SystemColors.ControlLightLight;
            pbNationality.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            pbNationality.Location = new System.Drawing.Point(272, 240);
            pbNationality.Name = "pbNationality";
            pbNationality.Size = new System.Drawing.Size(170, 60);
            pbNationality.TabIndex = 22;
            pbNationality.TabStop = false;
            // 
            // pbPaper
            // 
            pbPaper.BackColor = System.Drawing.SystemColors.ControlLightLight;
            pbPaper.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            pbPaper.Location = new System.Drawing.Point(272, 168);
            pbPaper.Name = "pbPaper";
            pbPaper.Size = new System.Drawing.Size(170, 60);
            pbPaper.TabIndex = 21;
            pbPaper.TabStop = false;
            // 
            // grpQues1_2
            // 
            grpQues1_2.Controls.Add(rdoQues1Cont);
            grpQues1_2.Controls.Add(rdoQues1Trad);
            grpQues1_2.Location = new System.Drawing.Point(120, 64);
            grpQues1_2.Name = "grpQues1_2";
            grpQues1_2.Size = new System.Drawing.Size(184, 48);
            grpQues1_2.TabIndex = 0;
            grpQues1_2.TabStop = false;
            // 
            // rdoQues1Cont
            // 
            rdoQues1Cont.Enabled = false;
            rdoQues1Cont.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            rdoQues1Cont.Location = new System.Drawing.Point(96, 16);
            rdoQues1Cont.Name = "rdoQues1Cont";
            rdoQues1Cont.Size = new System.Drawing.Size(80, 24);
            rdoQues1Cont.TabIndex = 1;
            rdoQues1Cont.Text = "Continental";
            // 
            // rdoQues1Trad
            // 
            rdoQues1Trad.Enabled = false;
            rdoQues1Trad.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            rdoQues1Trad.Location = new System.Drawing.Point(16, 16);
            rdoQues1Trad.Name = "rdoQues1Trad";
            rdoQues1Trad.Size = new System.Drawing.Size(80, 24);
            rdoQues1Trad.TabIndex = 0;
            rdoQues1Trad.Text = "Traditional";
            // 
            // grpQues2
            // 
            grpQues2.Controls.Add(rdoQues2No);
            grpQues2.Controls.Add(rdoQues2Yes);
            grpQues2.Location = new System.Drawing.Point(304, 112);
            grpQues2.Name = "grpQues2";
            grpQues2.Size = new System.Drawing.Size(136, 48);
            grpQues2.TabIndex = 0;
            grpQues2.TabStop = false;
            // 
            // rdoQues2No
            // 
            rdoQues2No.Enabled = false;
            rdoQues2No.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            rdoQues2No.Location = new System.Drawing.Point(72, 16);
            rdoQues2No.Name = "rdoQues2No";
            rdoQues2No.Size = new System.Drawing.Size(56, 24);
            rdoQues2No.TabIndex = 1;
            rdoQues2No.Text = "No";
            // 
            // rdoQues2Yes
            // 
            rdoQues2Yes.Enabled = false;
            rdoQues2Yes.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            rdoQues2Yes.Location = new System.Drawing.Point(16, 16);
            rdoQues2Yes.Name = "rdoQues2Yes";
            rdoQues2Yes.Size = new System.Drawing.Size(56, 24);
            rdoQues2Yes.TabIndex = 0;
            rdoQues2Yes.Text = "Yes";
            // 
            // grpQues1_1
            // 
            grpQues1_1.Controls.Add(rdoQues1No);
            grpQues1_1.Controls.Add(rdoQues1Yes);
            grpQues1_1.Location = new System.Drawing.Point(304, 16);
            grpQues1_1.Name = "grpQues1_1";
            grpQues1_1.Size = new System.Drawing.Size(136, 48);
            grpQues1_1.TabIndex = 0;
            grpQues1_1.TabStop = false;
            // 
            // rdoQues1No
            // 
            rdoQues1No.Enabled = false;
            rdoQues1No.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            rdoQues1No.Location = new System.Drawing.Point(72, 16);
            rdoQues1No.Name = "rdoQues1No";
            rdoQues1No.Size = new System.Drawing.Size(56, 24);
            rdoQues1No.TabIndex = 1;
            rdoQues1No.Text = "No";
            // 
            // rdoQues1Yes
            // 
            rdoQues1Yes.Enabled = false;
            rdoQues1Yes.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            rdoQues1Yes.Location = new System.Drawing.Point(16, 16);
            rdoQues1Yes.Name = "rdoQues1Yes";
            rdoQues1Yes.Size = new System.Drawing.Size(56, 24);
            rdoQues1Yes.TabIndex = 0;
            rdoQues1Yes.Text = "Yes";
            // 
            // lblSignature
            // 
            lblSignature.Location = new System.Drawing.Point(16, 417);
            lblSignature.Name = "lblSignature";
            lblSignature.Size = new System.Drawing.Size(100, 23);
            lblSignature.TabIndex = 0;
            lblSignature.Text = "5. Signature";
            // 
            // lblQues4
            // 
            lblQues4.Location = new System.Drawing.Point(16, 328);
            lblQues4.Name = "lblQues4";
            lblQues4.Size = new System.Drawing.Size(100, 23);
            lblQues4.TabIndex = 0;
            lblQues4.Text = "4. Car Registration";
            // 
            // lblQues3
            // 
            lblQues3.Location = new System.Drawing.Point(16, 256);
            lblQues3.Name = "lblQues3";
            lblQues3.Size = new System.Drawing.Size(100, 23);
            lblQues3.TabIndex = 0;
            lblQues3.Text = "3. Nationality";
            // 
            // lblQues2_2
            // 
            lblQues2_2.Location = new System.Drawing.Point(112, 184);
            lblQues2_2.Name = "lblQues2_2";
            lblQues2_2.Size = new System.Drawing.Size(153, 23);
            lblQues2_2.TabIndex = 0;
            lblQues2_2.Text = "Which paper do you prefer ?";
            // 
            // lblQues2_1
            // 
            lblQues2_1.Location = new System.Drawing.Point(16, 128);
            lblQues2_1.Name = "lblQues2_1";
            lblQues2_1.Size = new System.Drawing.Size(248, 23);
            lblQues2_1.TabIndex = 0;
            lblQues2_1.Text = "2. Do you require a Newspaper in the morning?";
            // 
            // lblQues1
            // 
            lblQues1.Location = new System.Drawing.Point(16, 29);
            lblQues1.Name = "lblQues1";
            lblQues1.Size = new System.Drawing.Size(248, 23);
            lblQues1.TabIndex = 0;
            lblQues1.Text = "1. Do you require breakfast?";
            // 
            // frmMain
            // 
            this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
            this.ClientSize = new System.Drawing.Size(474, 557);
            this.Controls.Add(btnReset);
            this.Controls.Add(grpMain);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.Name = "frmMain";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "ePadInk SDK - Hotel Application Sample (C#)";
            this.Load += new System.EventHandler(this.frmMain_Load);
            this.Closing += new System.ComponentModel.CancelEventHandler(this.frmMain_Closing);
            grpMain.ResumeLayout(false);
            grpSigDraw.ResumeLayout(false);
            grpSigDraw.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(txtThickness)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(Pad1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(esCapture1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(pbCarReg)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(pbNationality)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(pbPaper)).EndInit();
            grpQues1_2.ResumeLayout(false);
            grpQues2.ResumeLayout(false);
            grpQues1_1.ResumeLayout(false);
            this.ResumeLayout(false);
        }
		#endregion

		/// <summary>
		/// The main entry point for the application.
		/// </summary>
		[STAThread]
		static void Main() 
		{
			Application.Run(new frmMain());
		}

        /// <summary>
        /// Fills the hot-spot arrays, clears the answers and, if the pad opens, shows screen Q1
        /// with its Yes and No rectangles.
        /// </summary>
        private void frmMain_Load(object sender, System.EventArgs e)
        {
            //Init Hot-Spot Rectangles
            rcYes = new int[]{67,156,147,182};
            rcNo = new int[]{164,156,244,182};
            rcTraditional = new int[]{96,50,207,87};
            rcContinental = new int[]{96,138,207,171};
            rcNext = new int[]{234,209,299,234};
            rcText = new int[]{19,40,298,197};

            // The radio buttons are disabled in the designer, so only pad events set them; they
            // start unchecked.
            rdoQues1Yes.Checked = false;
            rdoQues1No.Checked = false;
            rdoQues1Trad.Checked = false;
            rdoQues1Cont.Checked = false;
            rdoQues2Yes.Checked = false;
            rdoQues2No.Checked = false;

            // Exceptions from the pad or capture controls are shown in a message box and the form
            // stays open.
            try
            {   
                //Open a connection to Pad
                IsConOpened = Pad1.OpenConnection();
                // If the connection returns 0, no screen is loaded and Restart stays enabled, so
                // the user can retry.
                if (IsConOpened != 0)
                {
                    // Kept disabled while the questionnaire runs; the Q4 step re-enables it.
                    btnReset.Enabled = false;

                    //Display Images on the Pad (Refer to ePadInk SDK's Programming Manual)
                    Pad1.SetBitmap(Application.StartupPath + @"\BMPS\1.bmp", 1, Q1);
                    // Q1 is already showing, so the light is turned on before the first rectangles
                    // are registered.
                    Pad1.Light = EPADINKCTRLLib.State.S_ON;
                    // These two rectangles are the only events active on Q1, and they arrive as
                    // ID_YES or ID_NO with screenID Q1.
                    Pad1.SetEventRect(rcYes[0], rcYes[1], rcYes[2], rcYes[3], ID_YES);
                    Pad1.SetEventRect(rcNo[0], rcNo[1], rcNo[2], rcNo[3], ID_NO);

                    // Pen width for ink drawn on the pad's text screens.
                    Pad1.PenWidth = 2;
                }

                //Use Anti-Aliasing
                esCapture1.SetSignAppearanceOptionsEx(0, 0,  1,  1,  0,  0);

            }               
            catch (Exception ex)
            {
                // A failure leaves IsConOpened at whatever it last held, and Restart stays enabled
                // if the failure came before it was disabled.
                MessageBox.Show(ex.Message, __MSGBOX_CAPTION, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

        }

        /// <summary>
        /// Undoes every answer and reopens the pad at Q1, going through the same steps as load.
        /// </summary>
        private void btnReset_Click(object sender, System.EventArgs e)
        {
            rdoQues1Yes.Checked = false;
            rdoQues1No.Checked = false;
            rdoQues1Trad.Checked = false;
            rdoQues1Cont.Checked = false;
            rdoQues2Yes.Checked = false;
            rdoQues2No.Checked = false;

            // Disabled first so a second click cannot start while the pad is being reopened; only
            // a failed reopen re-enables it.
            btnReset.Enabled = false;

            try
            {
                //Release Resources for Images
                pbPaper.Image = null;
                // Update repaints the box as empty at once, before the bitmap under it is
                // disposed.
                pbPaper.Update();
                // Dispose must come before File.Delete below, or the delete fails because the file
                // is still locked.
                if (bmpPaper != null)
                {
                    bmpPaper.Dispose();
                    bmpPaper = null;
                }
                // The file is missing when that screen was never completed, for example when Q2
                // was answered No and PAPER was skipped.
                if (File.Exists(Application.StartupPath + @"\paper.bmp"))
                {
                    File.Delete(Application.StartupPath + @"\paper.bmp");
                }

                pbNationality.Image = null;
                pbNationality.Update();
                if (bmpQ3 != null)
                {
                    bmpQ3.Dispose();
                    bmpQ3 = null;
                }
                if (File.Exists(Application.StartupPath + @"\Q3.bmp"))
                {
                    File.Delete(Application.StartupPath + @"\Q3.bmp");
                }

                pbCarReg.Image = null;
                pbCarReg.Update();
                if (bmpQ4 != null)
                {
                    bmpQ4.Dispose();
                    bmpQ4 = null;
                }
                if (File.Exists(Application.StartupPath + @"\Q4.bmp"))
                {
                    File.Delete(Application.StartupPath + @"\Q4.bmp");
                }

                //Clear Signature on eSignCapture
                esCapture1.ClearSign();

                // Closes any open connection before OpenConnection is called again.
                if (IsConOpened == 1)
                {
                    Pad1.CloseConnection();
                }

                //Open a connection to Pad
                IsConOpened = Pad1.OpenConnection();
                // Same screen setup as frmMain_Load. It is repeated here because the Q4 step
                // cleared the event rectangles and closed the pad.
                if (IsConOpened != 0)
                {
                    //Display Images on the Pad (Refer to ePadInk SDK's Programming Manual)
                    Pad1.SetBitmap(Application.StartupPath + @"\BMPS\1.bmp", 1, Q1);
                    Pad1.Light = EPADINKCTRLLib.State.S_ON;
                    Pad1.SetEventRect(rcYes[0], rcYes[1], rcYes[2], rcYes[3], ID_YES);
                    Pad1.SetEventRect(rcNo[0], rcNo[1], rcNo[2], rcNo[3], ID_NO);

                    Pad1.PenWidth = 2;

                    // Replaces the rcText ink region, which may be left over from PAPER or Q3,
                    // with the same all-zero call the Q4 step makes.
                    Pad1.SetInkRgn(0, 0, 0, 0);
                }
                else
                {
                    // Reopening failed, so Restart is the only way to try again.
                    btnReset.Enabled = true;
                }

            }               
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, __MSGBOX_CAPTION, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

        }

        /// <summary>
        /// Runs the same file and bitmap cleanup as Restart, then turns the pad off, so no answer
        /// files are left beside the executable.
        /// </summary>
        private void frmMain_Closing(object sender, System.ComponentModel.CancelEventArgs e)
        {
            try
            {
                //Release Resources for Images
                pbPaper.Image = null;
                pbPaper.Update();
                if (bmpPaper != null)
                {
                    bmpPaper.Dispose();
                    bmpPaper = null;
                }
                if (File.Exists(Application.StartupPath + @"\paper.bmp"))
                {
                    File.Delete(Application.StartupPath + @"\paper.bmp");
                }

                pbNationality.Image = null;
                pbNationality.Update();
                if (bmpQ3 != null)
                {
                    bmpQ3.Dispose();
                    bmpQ3 = null;
                }
                if (File.Exists(Application.StartupPath + @"\Q3.bmp"))
                {
                    File.Delete(Application.StartupPath + @"\Q3.bmp");
                }

                pbCarReg.Image = null;
                pbCarReg.Update();
                if (bmpQ4 != null)
                {
                    bmpQ4.Dispose();
                    bmpQ4 = null;
                }
                if (File.Exists(Application.StartupPath + @"\Q4.bmp"))
                {
                    File.Delete(Application.StartupPath + @"\Q4.bmp");
                }

                // After the Q4 step IsConOpened is 0, so the pad is not closed a second time here.
                if (IsConOpened != 0)
                {
                    Pad1.Light = EPADINKCTRLLib.State.S_OFF;
                    Pad1.CloseConnection();
                }
            }               
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, __MSGBOX_CAPTION, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// Routes each pad event to its handler together with the screen it was raised on. Event
        /// IDs not listed here are ignored.
        /// </summary>
        private void Pad1_OnHandleData(object sender, AxEPADINKCTRLLib._IPadEvents_OnHandleDataEvent e)
        {
            try
            {
                switch (e.eventID)
                {
                    case ID_YES:
                        // The handlers change form controls, so a call from another thread is
                        // marshalled with Invoke; Invoke waits until the handler has run.
                        if (this.InvokeRequired) 
                        {
                            UserHasClickedYes d = new UserHasClickedYes(ClickedYes);
                            this.Invoke(d, new object[] { e.screenID });
                        }
                        else 
                        {
                            ClickedYes(e.screenID);
                        }
                        break;

                    case ID_NO:
                        if (this.InvokeRequired) 
                        {
                            UserHasClickedNo d = new UserHasClickedNo(ClickedNo);
                            this.Invoke(d, new object[] { e.screenID });
                        }
                        else 
                        {
                          ClickedNo(e.screenID);
                        }
                        break;

                    case ID_TRADITIONAL:
                        if (this.InvokeRequired) 
                        {
                            UserHasClickedTraditional d = new UserHasClickedTraditional(ClickedTraditional);
                            this.Invoke(d, new object[] { e.screenID });
                        }
                        else 
                        {
                          ClickedTraditional(e.screenID);
                        }
                        break;

                    case ID_CONTINENTAL:
                        if (this.InvokeRequired) 
                        {
                            UserHasClickedContinental d = new UserHasClickedContinental( ClickedContinental );
                            this.Invoke(d, new object[] { e.screenID });
                        }
                        else 
                        {
                        ClickedContinental( e.screenID );
                        }
                        break;

                    case ID_NEXT:
                        if (this.InvokeRequired) 
                        {
                            UserHasClickedNext d = new UserHasClickedNext( ClickedNext );
                            this.Invoke(d, new object[] { e.screenID });
                        }
                        else 
                        {
                        ClickedNext( e.screenID );
                        }
                        break;
                }
             }              
                catch (Exception ex)
                {
                    MessageBox.Show(ex.Message, __MSGBOX_CAPTION, MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }

            /// <summary>
            /// One delegate type per handler; each matches its Clicked* method, whose only argument
            /// is the screen ID.
            /// </summary>
            private delegate void UserHasClickedYes(int screenID);

            /// <summary>
            /// On Q1, Yes goes to screen TC with the Traditional and Continental rectangles. On Q2,
            /// Yes goes to PAPER, where ink is allowed inside rcText and Next is active. Other
            /// screens do nothing.
            /// </summary>
            private void ClickedYes(int screenID)
            {
                switch (screenID)
                {
                    case Q1:
                        rdoQues1Yes.Checked = true;

                        Pad1.SetBitmap(Application.StartupPath + @"\BMPS\2.bmp", 1, TC);
                        Pad1.SetEventRect(rcContinental[0], rcContinental[1], rcContinental[2], rcContinental[3], ID_CONTINENTAL);
                        Pad1.SetEventRect(rcTraditional[0], rcTraditional[1], rcTraditional[2], rcTraditional[3], ID_TRADITIONAL);

                        break;

                    case Q2:
                        rdoQues2Yes.Checked = true;

                        Pad1.SetBitmap(Application.StartupPath + @"\BMPS\4.bmp", 1, PAPER);
                        // Ink is turned on here for PAPER; the later PAPER to Q3 step does not set
                        // it again.
                        Pad1.SetInkRgn(rcText[0], rcText[1], rcText[2], rcText[3]);
                        Pad1.SetEventRect(rcNext[0], rcNext[1], rcNext[2], rcNext[3], ID_NEXT);

                        break;
                }
            }
                                    
            private delegate void UserHasClickedNo(int screenID);

            /// <summary>
            /// No skips a step. From Q1 it skips TC and goes straight to Q2, and from Q2 it skips
            /// PAPER and goes to Q3.
            /// </summary>
            private void ClickedNo(int screenID)
            {
                switch (screenID)
                {
                    case Q1:
                        rdoQues1No.Checked = true;

                        Pad1.SetBitmap(Application.StartupPath + @"\BMPS\3.bmp", 1, Q2);
                        Pad1.SetEventRect(rcYes[0], rcYes[1], rcYes[2], rcYes[3], ID_YES);
                        Pad1.SetEventRect(rcNo[0], rcNo[1], rcNo[2], rcNo[3], ID_NO);

                        break;

                    case Q2:
                        rdoQues2No.Checked = true;

                        Pad1.SetBitmap(Application.StartupPath + @"\BMPS\5.bmp", 1, Q3);
                        // The PAPER path set the ink region earlier, but skipping PAPER means Q3
                        // must set it here.
                        Pad1.SetInkRgn(rcText[0], rcText[1], rcText[2], rcText[3]);
                        Pad1.SetEventRect(rcNext[0], rcNext[1], rcNext[2], rcNext[3], ID_NEXT);

                        break;

                }
            }

            private delegate void UserHasClickedTraditional(int screenID);

            /// <summary>
            /// Acts only on screen TC. Both breakfast choices lead to the same Q2 screen, so
            /// ClickedContinental differs only in the radio button it ticks.
            /// </summary>
            private void ClickedTraditional(int screenID)
            {
                if (screenID == TC)
                {
                    rdoQues1Trad.Checked = true;

                    Pad1.SetBitmap(Application.StartupPath + @"\BMPS\3.bmp", 1, Q2);
                    Pad1.SetEventRect(rcYes[0], rcYes[1], rcYes[2], rcYes[3], ID_YES);
                    Pad1.SetEventRect(rcNo[0], rcNo[1], rcNo[2], rcNo[3], ID_NO);
                }
            }
                                    
            private delegate void UserHasClickedContinental(int screenID);

            /// <summary>
            /// Mirror of ClickedTraditional; only on TC, ticks Continental, then shows Q2.
            /// </summary>
            private void ClickedContinental(int screenID)
            {
                if (screenID == TC)
                {
                    rdoQues1Cont.Checked = true;

                    Pad1.SetBitmap(Application.StartupPath + @"\BMPS\3.bmp", 1, Q2);
                    Pad1.SetEventRect(rcYes[0], rcYes[1], rcYes[2], rcYes[3], ID_YES);
                    Pad1.SetEventRect(rcNo[0], rcNo[1], rcNo[2], rcNo[3], ID_NO);
                }
            }
                                    
            private delegate void UserHasClickedNext(int screenID);

            /// <summary>
            /// Saves the ink on the current text screen and moves on: PAPER goes to Q3, Q3 to Q4,
            /// and Q4 to the signature. Screens other than these three ignore Next.
            /// </summary>
            private void ClickedNext(int screenID)
            {
                switch (screenID)
                {
                    case PAPER:
                        // GetImage is given the picture box size (170x60 from the designer), so
                        // the saved bitmap matches the box it fills.
                        Pad1.GetImage(Application.StartupPath + @"\paper.bmp", pbPaper.Width, pbPaper.Height);  
                        bmpPaper = new Bitmap(Path.Combine(Application.StartupPath, "paper.bmp"));
                        pbPaper.Image = bmpPaper;
                        pbPaper.Update();

                        // Clears the ink layer so the paper answer does not carry over onto the Q3
                        // screen.
                        Pad1.Clear(0, 0);

                        Pad1.SetBitmap(Application.StartupPath + @"\BMPS\5.bmp", 1, Q3);
                                    
                        Pad1.SetEventRect(rcNext[0], rcNext[1], rcNext[2], rcNext[3], ID_NEXT);
                        break;
                    // Same save, clear and advance steps as PAPER, for the nationality answer,
                    // then Q4 is shown.
                    case Q3:
                        Pad1.GetImage(Application.StartupPath + @"\Q3.bmp", pbNationality.Width, pbNationality.Height);  
                        bmpQ3 = new Bitmap(Path.Combine(Application.StartupPath, "Q3.bmp"));
                        pbNationality.Image = bmpQ3;
                        pbNationality.Update();

                        Pad1.Clear(0, 0);

                        Pad1.SetBitmap(Application.StartupPath + @"\BMPS\6.bmp", 1, Q4);

                        Pad1.SetEventRect(rcNext[0], rcNext[1], rcNext[2], rcNext[3], ID_NEXT);
                        break;
                    // Last pad screen. After its answer is saved, ink and rectangles are removed
                    // and the pad is closed before on-form signing begins.
                    case Q4:
                        Pad1.GetImage(Application.StartupPath + @"\Q4.bmp", pbCarReg.Width, pbCarReg.Height);  
                        bmpQ4 = new Bitmap(Path.Combine(Application.StartupPath, "Q4.bmp"));
                        pbCarReg.Image = bmpQ4;
                        pbCarReg.Update();

                        Pad1.Clear(0, 0);
                        // Unlike the earlier steps, both Clear(0, 0) and Clear(1, 0) are called
                        // here before the pad is closed.
                        Pad1.Clear(1, 0);

                        Pad1.SetInkRgn(0, 0, 0, 0);
                        Pad1.ClearEventRects();
                                    
                        //Close Pad connection
                        IsConOpened = 0;
                        // IsConOpened is zeroed first, so Closing and Restart skip closing this
                        // connection again.
                        Pad1.CloseConnection();

                        // Reads the drawing options only at this moment, so changing them during
                        // signing has no effect until the next run.
                        if (rdoAlias.Checked)
                        {
                            esCapture1.EnableAntiAliasing = true;
                        }
                        else
                        {
                            esCapture1.EnableAntiAliasing = false;

                            // The NumericUpDown range is 1 to 9, so the conversion always
                            // succeeds; the default 2 gives thickness 2.
                            esCapture1.SignThickness = decimal.ToInt32(txtThickness.Value);
                        }
                                    
                        //Start capturing Signature
                        esCapture1.StartSign(eSign3.ButtonStyle.BT_OK_CLEAR,1);
                                    
                        // Restart becomes available again only now, once the whole pad flow has
                        // finished.
                        btnReset.Enabled = true;

                        break;
                }
            }

            /// <summary>
            /// The thickness box is enabled only when anti-aliasing is off, the only case where
            /// ClickedNext reads it. It is ReadOnly, so only its arrows change the value.
            /// </summary>
            private void rdoAlias_CheckedChanged(object sender, EventArgs e)
            {
                if (rdoAlias.Checked)
                {
                    txtThickness.Enabled = false;
                }
                else
                {
                    txtThickness.Enabled = true;
                }
            }
        }
}
