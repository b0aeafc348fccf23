namespace FinancialDemo
{
    partial class frmFinancialDemo
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmFinancialDemo));
            this.radioSurvey = new System.Windows.Forms.RadioButton();
            this.radioOne2One = new System.Windows.Forms.RadioButton();
            this.radioSlicks = new System.Windows.Forms.RadioButton();
            this.fraMainMenu = new System.Windows.Forms.Panel();
            this.lblCompanyName = new System.Windows.Forms.Label();
            this.lblMain = new System.Windows.Forms.Label();
            this.tmrCycleSlicks = new System.Windows.Forms.Timer(this.components);
            this.tmrStopSlicks = new System.Windows.Forms.Timer(this.components);
            this.cmdStopDemo = new System.Windows.Forms.Button();
            this.label1 = new System.Windows.Forms.Label();
            this.fraSlicks = new System.Windows.Forms.Panel();
            this.lblContactMessage = new System.Windows.Forms.Label();
            this.fraOne2One = new System.Windows.Forms.Panel();
            this.lblStatus = new System.Windows.Forms.Label();
            this.SSTab1 = new System.Windows.Forms.TabControl();
            this.tabPage1 = new System.Windows.Forms.TabPage();
            this.label5 = new System.Windows.Forms.Label();
            this.fraSurvey = new System.Windows.Forms.Panel();
            this.cmdCancel = new System.Windows.Forms.Button();
            this.cmdExitDemo = new System.Windows.Forms.Button();
            this.ePadLS1 = new AxePadLSActiveXLib.AxePadLSActiveX();
            this.fraMainMenu.SuspendLayout();
            this.fraSlicks.SuspendLayout();
            this.fraOne2One.SuspendLayout();
            this.SSTab1.SuspendLayout();
            this.fraSurvey.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ePadLS1)).BeginInit();
            this.SuspendLayout();
            // 
            // radioSurvey
            // 
            this.radioSurvey.AutoSize = true;
            this.radioSurvey.Font = new System.Drawing.Font("Tahoma", 11.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioSurvey.Location = new System.Drawing.Point(87, 225);
            this.radioSurvey.Name = "radioSurvey";
            this.radioSurvey.Size = new System.Drawing.Size(138, 22);
            this.radioSurvey.TabIndex = 7;
            this.radioSurvey.TabStop = true;
            this.radioSurvey.Text = "Customer survey";
            this.radioSurvey.UseVisualStyleBackColor = true;
            this.radioSurvey.Click += new System.EventHandler(this.radioSurvey_Click);
            // 
            // radioOne2One
            // 
            this.radioOne2One.AutoSize = true;
            this.radioOne2One.Font = new System.Drawing.Font("Tahoma", 11.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioOne2One.Location = new System.Drawing.Point(87, 176);
            this.radioOne2One.Name = "radioOne2One";
            this.radioOne2One.Size = new System.Drawing.Size(172, 22);
            this.radioOne2One.TabIndex = 6;
            this.radioOne2One.TabStop = true;
            this.radioOne2One.Text = "One-to-One marketing";
            this.radioOne2One.UseVisualStyleBackColor = true;
            this.radioOne2One.Click += new System.EventHandler(this.radioOne2One_Click);
            // 
            // radioSlicks
            // 
            this.radioSlicks.AutoSize = true;
            this.radioSlicks.Font = new System.Drawing.Font("Tahoma", 11.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioSlicks.Location = new System.Drawing.Point(87, 131);
            this.radioSlicks.Name = "radioSlicks";
            this.radioSlicks.Size = new System.Drawing.Size(126, 22);
            this.radioSlicks.TabIndex = 5;
            this.radioSlicks.TabStop = true;
            this.radioSlicks.Text = "Marketing slicks";
            this.radioSlicks.UseVisualStyleBackColor = true;
            this.radioSlicks.Click += new System.EventHandler(this.radioSlicks_Click);
            // 
            // fraMainMenu
            // 
            this.fraMainMenu.Controls.Add(this.lblCompanyName);
            this.fraMainMenu.Controls.Add(this.lblMain);
            this.fraMainMenu.Controls.Add(this.radioSurvey);
            this.fraMainMenu.Controls.Add(this.radioOne2One);
            this.fraMainMenu.Controls.Add(this.radioSlicks);
            this.fraMainMenu.Location = new System.Drawing.Point(143, 82);
            this.fraMainMenu.Name = "fraMainMenu";
            this.fraMainMenu.Size = new System.Drawing.Size(446, 384);
            this.fraMainMenu.TabIndex = 11;
            // 
            // lblCompanyName
            // 
            this.lblCompanyName.AutoSize = true;
            this.lblCompanyName.Font = new System.Drawing.Font("Tahoma", 15.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblCompanyName.Location = new System.Drawing.Point(77, 33);
            this.lblCompanyName.Name = "lblCompanyName";
            this.lblCompanyName.Size = new System.Drawing.Size(116, 25);
            this.lblCompanyName.TabIndex = 18;
            this.lblCompanyName.Text = "VeldaTix";
            // 
            // lblMain
            // 
            this.lblMain.AutoSize = true;
            this.lblMain.Font = new System.Drawing.Font("Tahoma", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblMain.Location = new System.Drawing.Point(78, 90);
            this.lblMain.Name = "lblMain";
            this.lblMain.Size = new System.Drawing.Size(228, 19);
            this.lblMain.TabIndex = 16;
            this.lblMain.Text = "Select a demo for ePad LS:";
            // 
            // tmrCycleSlicks
            // 
            this.tmrCycleSlicks.Interval = 1000;
            // 
            // cmdStopDemo
            // 
            this.cmdStopDemo.Font = new System.Drawing.Font("Tahoma", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cmdStopDemo.Location = new System.Drawing.Point(104, 506);
            this.cmdStopDemo.Name = "cmdStopDemo";
            this.cmdStopDemo.Size = new System.Drawing.Size(154, 32);
            this.cmdStopDemo.TabIndex = 10;
            this.cmdStopDemo.Text = "&Stop Running Demo";
            this.cmdStopDemo.UseVisualStyleBackColor = true;
            this.cmdStopDemo.Click += new System.EventHandler(this.cmdStopDemo_Click);
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Font = new System.Drawing.Font("Verdana", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.Location = new System.Drawing.Point(57, 55);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(275, 18);
            this.label1.TabIndex = 12;
            this.label1.Text = "Please tap on the ePad screen";
            // 
            // fraSlicks
            // 
            this.fraSlicks.Controls.Add(this.label1);
            this.fraSlicks.Location = new System.Drawing.Point(145, 212);
            this.fraSlicks.Name = "fraSlicks";
            this.fraSlicks.Size = new System.Drawing.Size(381, 131);
            this.fraSlicks.TabIndex = 15;
            this.fraSlicks.Visible = false;
            // 
            // lblContactMessage
            // 
            this.lblContactMessage.AutoSize = false;
            this.lblContactMessage.Font = new System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblContactMessage.Location = new System.Drawing.Point(37, 13);
            this.lblContactMessage.MaximumSize = new System.Drawing.Size(400, 0);
            this.lblContactMessage.Name = "lblContactMessage";
            this.lblContactMessage.Size = new System.Drawing.Size(390, 37);
            this.lblContactMessage.TabIndex = 16;
            this.lblContactMessage.Text = "The Signer has been pre-approved for a BANK ABC Credit Card. Please wait for user feedback.";
            this.lblContactMessage.UseCompatibleTextRendering = true;
            // 
            // fraOne2One
            // 
            this.fraOne2One.Controls.Add(this.lblContactMessage);
            this.fraOne2One.Location = new System.Drawing.Point(94, 208);
            this.fraOne2One.Name = "fraOne2One";
            this.fraOne2One.Size = new System.Drawing.Size(518, 83);
            this.fraOne2One.TabIndex = 17;
            this.fraOne2One.Visible = false;
            // 
            // lblStatus
            // 
            this.lblStatus.AutoSize = true;
            this.lblStatus.Font = new System.Drawing.Font("Tahoma", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblStatus.Location = new System.Drawing.Point(76, 115);
            this.lblStatus.MaximumSize = new System.Drawing.Size(450, 0);
            this.lblStatus.Name = "lblStatus";
            this.lblStatus.Size = new System.Drawing.Size(0, 16);
            this.lblStatus.TabIndex = 1;
            this.lblStatus.Visible = false;
            // 
            // SSTab1
            // 
            this.SSTab1.Controls.Add(this.tabPage1);
            this.SSTab1.Location = new System.Drawing.Point(14, 10);
            this.SSTab1.Name = "SSTab1";
            this.SSTab1.SelectedIndex = 0;
            this.SSTab1.Size = new System.Drawing.Size(625, 269);
            this.SSTab1.TabIndex = 52;
            this.SSTab1.Visible = false;
            // 
            // tabPage1
            // 
            this.tabPage1.Location = new System.Drawing.Point(4, 22);
            this.tabPage1.Name = "tabPage1";
            this.tabPage1.Padding = new System.Windows.Forms.Padding(3);
            this.tabPage1.Size = new System.Drawing.Size(617, 243);
            this.tabPage1.TabIndex = 0;
            this.tabPage1.Text = "Patient Consent";
            this.tabPage1.UseVisualStyleBackColor = true;
            // 
            // label5
            // 
            this.label5.AutoSize = false;
            this.label5.Font = new System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Bold);
            this.label5.Location = new System.Drawing.Point(100, 17);
            this.label5.MaximumSize = new System.Drawing.Size(300, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(293, 37);
            this.label5.TabIndex = 49;
            this.label5.Text = "Customer satisfaction survey in progress. Wait for customer feedback.";
            this.label5.UseCompatibleTextRendering = true;
            // 
            // fraSurvey
            // 
            this.fraSurvey.Controls.Add(this.label5);
            this.fraSurvey.Font = new System.Drawing.Font("Tahoma", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.fraSurvey.Location = new System.Drawing.Point(77, 217);
            this.fraSurvey.Name = "fraSurvey";
            this.fraSurvey.Size = new System.Drawing.Size(517, 74);
            this.fraSurvey.TabIndex = 50;
            this.fraSurvey.Visible = false;
            // 
            // cmdCancel
            // 
            this.cmdCancel.Location = new System.Drawing.Point(0, 0);
            this.cmdCancel.Name = "cmdCancel";
            this.cmdCancel.Size = new System.Drawing.Size(75, 23);
            this.cmdCancel.TabIndex = 0;
            // 
            // cmdExitDemo
            // 
            this.cmdExitDemo.Font = new System.Drawing.Font("Tahoma", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cmdExitDemo.Location = new System.Drawing.Point(430, 503);
            this.cmdExitDemo.Name = "cmdExitDemo";
            this.cmdExitDemo.Size = new System.Drawing.Size(155, 32);
            this.cmdExitDemo.TabIndex = 54;
            this.cmdExitDemo.Text = "&Close and Exit";
            this.cmdExitDemo.UseVisualStyleBackColor = true;
            this.cmdExitDemo.Click += new System.EventHandler(this.cmdExitDemo_Click);
            // 
            // ePadLS1
            // 
            this.ePadLS1.Enabled = true;
            this.ePadLS1.Location = new System.Drawing.Point(280, 514);
            this.ePadLS1.Name = "ePadLS1";
            this.ePadLS1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("ePadLS1.OcxState")));
            this.ePadLS1.Size = new System.Drawing.Size(100, 21);
            this.ePadLS1.TabIndex = 55;
            this.ePadLS1.Visible = false;
            this.ePadLS1.KeyboardOutput += new AxePadLSActiveXLib._DePadLSActiveXEvents_KeyboardOutputEventHandler(this.ePadLS1_KeyboardOutput);
            this.ePadLS1.WidgetCheck += new AxePadLSActiveXLib._DePadLSActiveXEvents_WidgetCheckEventHandler(this.ePadLS1_WidgetCheck);
            this.ePadLS1.FirePadData += new AxePadLSActiveXLib._DePadLSActiveXEvents_FirePadDataEventHandler(this.ePadLS1_FirePadData);
            this.ePadLS1.WidgetPress += new AxePadLSActiveXLib._DePadLSActiveXEvents_WidgetPressEventHandler(this.ePadLS1_WidgetPress);
            this.ePadLS1.PinpadOutput += new AxePadLSActiveXLib._DePadLSActiveXEvents_PinpadOutputEventHandler(this.ePadLS1_PinpadOutput);
            // 
            // frmFinancialDemo
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(670, 555);
            this.Controls.Add(this.ePadLS1);
            this.Controls.Add(this.cmdExitDemo);
            this.Controls.Add(this.cmdStopDemo);
            this.Controls.Add(this.fraMainMenu);
            this.Controls.Add(this.fraSlicks);
            this.Controls.Add(this.fraSurvey);
            this.Controls.Add(this.fraOne2One);
            this.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "frmFinancialDemo";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "ePadLS demonstrations";
            this.Load += new System.EventHandler(this.frmFinancialDemo_Load);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.frmFinancialDemo_FormClosing);
            this.fraMainMenu.ResumeLayout(false);
            this.fraMainMenu.PerformLayout();
            this.fraSlicks.ResumeLayout(false);
            this.fraSlicks.PerformLayout();
            this.fraOne2One.ResumeLayout(false);
            this.fraOne2One.PerformLayout();
            this.SSTab1.ResumeLayout(false);
            this.fraSurvey.ResumeLayout(false);
            this.fraSurvey.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ePadLS1)).EndInit();
            this.ResumeLayout(false);
        }

        #endregion

        private System.Windows.Forms.RadioButton radioSurvey;
        private System.Windows.Forms.RadioButton radioOne2One;
        private System.Windows.Forms.RadioButton radioSlicks;
        private System.Windows.Forms.Panel fraMainMenu;
        private System.Windows.Forms.Timer tmrCycleSlicks;
        private System.Windows.Forms.Timer tmrStopSlicks;
        private System.Windows.Forms.Button cmdStopDemo;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Panel fraSlicks;
        private System.Windows.Forms.Label lblMain;
        private System.Windows.Forms.Label lblContactMessage;
        private System.Windows.Forms.Panel fraOne2One;
        private System.Windows.Forms.Label lblStatus;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.Panel fraSurvey;
        private System.Windows.Forms.TabControl SSTab1;
        private System.Windows.Forms.TabPage tabPage1;
        private System.Windows.Forms.Button cmdCancel;
        private System.Windows.Forms.Label lblCompanyName;
        private System.Windows.Forms.Button cmdExitDemo;
        private AxePadLSActiveXLib.AxePadLSActiveX ePadLS1;
    }
}
