namespace DemoRelease
{
	partial class frm_Main
	{
		///<summary>
		///Required designer variable.
		///</summary>
		private System.ComponentModel.IContainer components = null;

		///<summary>
		///Clean up any resources being used.
		///</summary>
		///<param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null)) {
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Windows Form Designer generated code

		///<summary>
		///Required method for Designer support - do not modify
		///the contents of this method with the code editor.
		///</summary>
		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(frm_Main));
			this.txtDelay = new System.Windows.Forms.TextBox();
			this.txtVisible = new System.Windows.Forms.TextBox();
			this.ToolTip1 = new System.Windows.Forms.ToolTip(this.components);
			this.frmIcons = new System.Windows.Forms.GroupBox();
			this.optError = new System.Windows.Forms.RadioButton();
			this.optWarn = new System.Windows.Forms.RadioButton();
			this.optInfo = new System.Windows.Forms.RadioButton();
			this.txtTitle = new System.Windows.Forms.TextBox();
			this.frmStyle = new System.Windows.Forms.GroupBox();
			this.optBalloon = new System.Windows.Forms.RadioButton();
			this.optStandard = new System.Windows.Forms.RadioButton();
			this.picForeColor = new System.Windows.Forms.PictureBox();
			this.picBackColor = new System.Windows.Forms.PictureBox();
			this.txtText = new System.Windows.Forms.TextBox();
			this.Command9 = new System.Windows.Forms.Button();
			this.Command7 = new System.Windows.Forms.Button();
			this.Option1 = new System.Windows.Forms.RadioButton();
			this.Check1 = new System.Windows.Forms.CheckBox();
			this.VScroll1 = new System.Windows.Forms.VScrollBar();
			this.HScroll1 = new System.Windows.Forms.HScrollBar();
			this.Command6 = new System.Windows.Forms.Button();
			this.Frame2 = new System.Windows.Forms.GroupBox();
			this.Command8 = new System.Windows.Forms.Button();
			this.Command5 = new System.Windows.Forms.Button();
			this.Command4 = new System.Windows.Forms.Button();
			this.Combo1 = new System.Windows.Forms.ComboBox();
			this.Command1 = new System.Windows.Forms.Button();
			this._Frame1_0 = new System.Windows.Forms.GroupBox();
			this.LinkLabel1 = new System.Windows.Forms.LinkLabel();
			this.TextBox1 = new System.Windows.Forms.TextBox();
			this.Picture1 = new System.Windows.Forms.PictureBox();
			this.List8 = new System.Windows.Forms.ListBox();
			this.Label7 = new System.Windows.Forms.Label();
			this.Label11 = new System.Windows.Forms.Label();
			this.Label10 = new System.Windows.Forms.Label();
			this.Label5 = new System.Windows.Forms.Label();
			this.Label4 = new System.Windows.Forms.Label();
			this.Label3 = new System.Windows.Forms.Label();
			this.Label2 = new System.Windows.Forms.Label();
			this.Label8 = new System.Windows.Forms.Label();
			this.Label1 = new System.Windows.Forms.Label();
			this.cmdForeColor = new System.Windows.Forms.Button();
			this.cmdBackColor = new System.Windows.Forms.Button();
			this.Command2 = new System.Windows.Forms.Button();
			this.Command3 = new System.Windows.Forms.Button();
			this.ColorDialog1 = new System.Windows.Forms.ColorDialog();
			this.txtReshow = new System.Windows.Forms.TextBox();
			this.Label6 = new System.Windows.Forms.Label();
			this.txtOpacity = new System.Windows.Forms.TextBox();
			this.Button1 = new System.Windows.Forms.Button();
			this.Button2 = new System.Windows.Forms.Button();
			this.Button3 = new System.Windows.Forms.Button();
			this.Button4 = new System.Windows.Forms.Button();
			this.chkShadow = new System.Windows.Forms.CheckBox();
			this.cboVoice = new System.Windows.Forms.ComboBox();
			this.Label9 = new System.Windows.Forms.Label();
			this.Label12 = new System.Windows.Forms.Label();
			this.frmIcons.SuspendLayout();
			this.frmStyle.SuspendLayout();
			this.Frame2.SuspendLayout();
			this._Frame1_0.SuspendLayout();
			this.SuspendLayout();
			//
			//txtDelay
			//
			this.txtDelay.AcceptsReturn = true;
			this.txtDelay.AutoSize = false;
			this.txtDelay.BackColor = System.Drawing.SystemColors.Window;
			this.txtDelay.Cursor = System.Windows.Forms.Cursors.IBeam;
			this.txtDelay.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.txtDelay.ForeColor = System.Drawing.SystemColors.WindowText;
			this.txtDelay.Location = new System.Drawing.Point(352, 80);
			this.txtDelay.MaxLength = 0;
			this.txtDelay.Name = "txtDelay";
			this.txtDelay.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.txtDelay.Size = new System.Drawing.Size(33, 19);
			this.txtDelay.TabIndex = 12;
			this.txtDelay.Text = "500";
			//
			//txtVisible
			//
			this.txtVisible.AcceptsReturn = true;
			this.txtVisible.AutoSize = false;
			this.txtVisible.BackColor = System.Drawing.SystemColors.Window;
			this.txtVisible.Cursor = System.Windows.Forms.Cursors.IBeam;
			this.txtVisible.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.txtVisible.ForeColor = System.Drawing.SystemColors.WindowText;
			this.txtVisible.Location = new System.Drawing.Point(224, 80);
			this.txtVisible.MaxLength = 0;
			this.txtVisible.Name = "txtVisible";
			this.txtVisible.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.txtVisible.Size = new System.Drawing.Size(41, 19);
			this.txtVisible.TabIndex = 10;
			this.txtVisible.Text = "5000";
			//
			//frmIcons
			//
			this.frmIcons.BackColor = System.Drawing.SystemColors.Control;
			this.frmIcons.Controls.Add(this.optError);
			this.frmIcons.Controls.Add(this.optWarn);
			this.frmIcons.Controls.Add(this.optInfo);
			this.frmIcons.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8.25), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.frmIcons.ForeColor = System.Drawing.SystemColors.ControlText;
			this.frmIcons.Location = new System.Drawing.Point(344, 104);
			this.frmIcons.Name = "frmIcons";
			this.frmIcons.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.frmIcons.Size = new System.Drawing.Size(176, 40);
			this.frmIcons.TabIndex = 16;
			this.frmIcons.TabStop = false;
			this.frmIcons.Text = "Icons";
			//
			//optError
			//
			this.optError.BackColor = System.Drawing.SystemColors.Control;
			this.optError.Cursor = System.Windows.Forms.Cursors.Default;
			this.optError.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.optError.ForeColor = System.Drawing.SystemColors.ControlText;
			this.optError.Location = new System.Drawing.Point(112, 16);
			this.optError.Name = "optError";
			this.optError.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.optError.Size = new System.Drawing.Size(49, 16);
			this.optError.TabIndex = 2;
			this.optError.TabStop = true;
			this.optError.Text = "Error";
			//
			//optWarn
			//
			this.optWarn.BackColor = System.Drawing.SystemColors.Control;
			this.optWarn.Cursor = System.Windows.Forms.Cursors.Default;
			this.optWarn.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.optWarn.ForeColor = System.Drawing.SystemColors.ControlText;
			this.optWarn.Location = new System.Drawing.Point(56, 16);
			this.optWarn.Name = "optWarn";
			this.optWarn.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.optWarn.Size = new System.Drawing.Size(48, 16);
			this.optWarn.TabIndex = 1;
			this.optWarn.TabStop = true;
			this.optWarn.Text = "Warn";
			//
			//optInfo
			//
			this.optInfo.BackColor = System.Drawing.SystemColors.Control;
			this.optInfo.Checked = true;
			this.optInfo.Cursor = System.Windows.Forms.Cursors.Default;
			this.optInfo.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.optInfo.ForeColor = System.Drawing.SystemColors.ControlText;
			this.optInfo.Location = new System.Drawing.Point(8, 16);
			this.optInfo.Name = "optInfo";
			this.optInfo.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.optInfo.Size = new System.Drawing.Size(40, 16);
			this.optInfo.TabIndex = 0;
			this.optInfo.TabStop = true;
			this.optInfo.Text = "Info";
			//
			//txtTitle
			//
			this.txtTitle.AcceptsReturn = true;
			this.txtTitle.AutoSize = false;
			this.txtTitle.BackColor = System.Drawing.SystemColors.Window;
			this.txtTitle.Cursor = System.Windows.Forms.Cursors.IBeam;
			this.txtTitle.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.txtTitle.ForeColor = System.Drawing.SystemColors.WindowText;
			this.txtTitle.Location = new System.Drawing.Point(8, 24);
			this.txtTitle.MaxLength = 0;
			this.txtTitle.Name = "txtTitle";
			this.txtTitle.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.txtTitle.Size = new System.Drawing.Size(121, 19);
			this.txtTitle.TabIndex = 2;
			this.txtTitle.Text = "Title goes here";
			//
			//frmStyle
			//
			this.frmStyle.BackColor = System.Drawing.SystemColors.Control;
			this.frmStyle.Controls.Add(this.optBalloon);
			this.frmStyle.Controls.Add(this.optStandard);
			this.frmStyle.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8.25), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.frmStyle.ForeColor = System.Drawing.SystemColors.ControlText;
			this.frmStyle.Location = new System.Drawing.Point(8, 56);
			this.frmStyle.Name = "frmStyle";
			this.frmStyle.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.frmStyle.Size = new System.Drawing.Size(121, 57);
			this.frmStyle.TabIndex = 8;
			this.frmStyle.TabStop = false;
			this.frmStyle.Text = "Style";
			//
			//optBalloon
			//
			this.optBalloon.BackColor = System.Drawing.SystemColors.Control;
			this.optBalloon.Checked = true;
			this.optBalloon.Cursor = System.Windows.Forms.Cursors.Default;
			this.optBalloon.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.optBalloon.ForeColor = System.Drawing.SystemColors.ControlText;
			this.optBalloon.Location = new System.Drawing.Point(16, 32);
			this.optBalloon.Name = "optBalloon";
			this.optBalloon.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.optBalloon.Size = new System.Drawing.Size(65, 17);
			this.optBalloon.TabIndex = 1;
			this.optBalloon.TabStop = true;
			this.optBalloon.Text = "Balloon";
			//
			//optStandard
			//
			this.optStandard.BackColor = System.Drawing.SystemColors.Control;
			this.optStandard.Cursor = System.Windows.Forms.Cursors.Default;
			this.optStandard.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.optStandard.ForeColor = System.Drawing.SystemColors.ControlText;
			this.optStandard.Location = new System.Drawing.Point(16, 16);
			this.optStandard.Name = "optStandard";
			this.optStandard.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.optStandard.Size = new System.Drawing.Size(73, 17);
			this.optStandard.TabIndex = 0;
			this.optStandard.TabStop = true;
			this.optStandard.Text = "Standard";
			//
			//picForeColor
			//
			this.picForeColor.BackColor = System.Drawing.Color.Black;
			this.picForeColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.picForeColor.Cursor = System.Windows.Forms.Cursors.Default;
			this.picForeColor.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.picForeColor.ForeColor = System.Drawing.SystemColors.ControlText;
			this.picForeColor.Location = new System.Drawing.Point(432, 40);
			this.picForeColor.Name = "picForeColor";
			this.picForeColor.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.picForeColor.Size = new System.Drawing.Size(33, 25);
			this.picForeColor.TabIndex = 31;
			this.picForeColor.TabStop = false;
			//
			//picBackColor
			//
			this.picBackColor.BackColor = System.Drawing.Color.FromArgb(255, 255, 192);
			this.picBackColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.picBackColor.Cursor = System.Windows.Forms.Cursors.Default;
			this.picBackColor.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.picBackColor.ForeColor = System.Drawing.SystemColors.ControlText;
			this.picBackColor.Location = new System.Drawing.Point(432, 8);
			this.picBackColor.Name = "picBackColor";
			this.picBackColor.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.picBackColor.Size = new System.Drawing.Size(33, 25);
			this.picBackColor.TabIndex = 30;
			this.picBackColor.TabStop = false;
			//
			//txtText
			//
			this.txtText.AcceptsReturn = true;
			this.txtText.AutoSize = false;
			this.txtText.BackColor = System.Drawing.SystemColors.Window;
			this.txtText.Cursor = System.Windows.Forms.Cursors.IBeam;
			this.txtText.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.txtText.ForeColor = System.Drawing.SystemColors.WindowText;
			this.txtText.Location = new System.Drawing.Point(144, 24);
			this.txtText.MaxLength = 0;
			this.txtText.Multiline = true;
			this.txtText.Name = "txtText";
			this.txtText.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.txtText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
			this.txtText.Size = new System.Drawing.Size(169, 51);
			this.txtText.TabIndex = 3;
			this.txtText.Text = "Text goes\r\nhere\r\n";
			//
			//Command9
			//
			this.Command9.BackColor = System.Drawing.SystemColors.Control;
			this.Command9.Cursor = System.Windows.Forms.Cursors.Default;
			this.Command9.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.Command9.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Command9.Location = new System.Drawing.Point(360, 400);
			this.Command9.Name = "Command9";
			this.Command9.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Command9.Size = new System.Drawing.Size(161, 25);
			this.Command9.TabIndex = 23;
			this.Command9.Text = "About Balloon Tooltips .NET";
			//
			//Command7
			//
			this.Command7.BackColor = System.Drawing.SystemColors.Control;
			this.Command7.Cursor = System.Windows.Forms.Cursors.Default;
			this.Command7.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.Command7.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Command7.Location = new System.Drawing.Point(8, 400);
			this.Command7.Name = "Command7";
			this.Command7.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Command7.Size = new System.Drawing.Size(161, 25);
			this.Command7.TabIndex = 18;
			this.Command7.Text = "Add tooltips on different form";
			//
			//Option1
			//
			this.Option1.BackColor = System.Drawing.SystemColors.Control;
			this.Option1.Cursor = System.Windows.Forms.Cursors.Default;
			this.Option1.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.Option1.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Option1.Location = new System.Drawing.Point(136, 72);
			this.Option1.Name = "Option1";
			this.Option1.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Option1.Size = new System.Drawing.Size(81, 17);
			this.Option1.TabIndex = 2;
			this.Option1.TabStop = true;
			this.Option1.Text = "Option1";
			//
			//Check1
			//
			this.Check1.BackColor = System.Drawing.SystemColors.Control;
			this.Check1.Cursor = System.Windows.Forms.Cursors.Default;
			this.Check1.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.Check1.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Check1.Location = new System.Drawing.Point(32, 248);
			this.Check1.Name = "Check1";
			this.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Check1.Size = new System.Drawing.Size(81, 17);
			this.Check1.TabIndex = 23;
			this.Check1.Text = "Check1";
			//
			//VScroll1
			//
			this.VScroll1.Cursor = System.Windows.Forms.Cursors.Default;
			this.VScroll1.LargeChange = 1;
			this.VScroll1.Location = new System.Drawing.Point(496, 192);
			this.VScroll1.Maximum = 32767;
			this.VScroll1.Name = "VScroll1";
			this.VScroll1.Size = new System.Drawing.Size(17, 49);
			this.VScroll1.TabIndex = 22;
			this.VScroll1.TabStop = true;
			//
			//HScroll1
			//
			this.HScroll1.Cursor = System.Windows.Forms.Cursors.Default;
			this.HScroll1.LargeChange = 1;
			this.HScroll1.Location = new System.Drawing.Point(408, 200);
			this.HScroll1.Maximum = 32767;
			this.HScroll1.Name = "HScroll1";
			this.HScroll1.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.HScroll1.Size = new System.Drawing.Size(73, 17);
			this.HScroll1.TabIndex = 21;
			this.HScroll1.TabStop = true;
			//
			//Command6
			//
			this.Command6.BackColor = System.Drawing.SystemColors.Control;
			this.Command6.Cursor = System.Windows.Forms.Cursors.Default;
			this.Command6.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.Command6.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Command6.Location = new System.Drawing.Point(280, 312);
			this.Command6.Name = "Command6";
			this.Command6.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Command6.Size = new System.Drawing.Size(145, 25);
			this.Command6.TabIndex = 25;
			this.Command6.Text = "Midnight Blue on Sky Blue";
			//
			//Frame2
			//
			this.Frame2.BackColor = System.Drawing.SystemColors.Control;
			this.Frame2.Controls.Add(this.Command8);
			this.Frame2.Controls.Add(this.Command5);
			this.Frame2.Controls.Add(this.Command4);
			this.Frame2.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8.25), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.Frame2.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Frame2.Location = new System.Drawing.Point(8, 288);
			this.Frame2.Name = "Frame2";
			this.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Frame2.Size = new System.Drawing.Size(513, 65);
			this.Frame2.TabIndex = 24;
			this.Frame2.TabStop = false;
			this.Frame2.Text = "Sample color schemes - click button to set";
			//
			//Command8
			//
			this.Command8.BackColor = System.Drawing.SystemColors.Control;
			this.Command8.Cursor = System.Windows.Forms.Cursors.Default;
			this.Command8.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.Command8.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Command8.Location = new System.Drawing.Point(424, 24);
			this.Command8.Name = "Command8";
			this.Command8.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Command8.Size = new System.Drawing.Size(73, 25);
			this.Command8.TabIndex = 2;
			this.Command8.Text = "Default";
			//
			//Command5
			//
			this.Command5.BackColor = System.Drawing.SystemColors.Control;
			this.Command5.Cursor = System.Windows.Forms.Cursors.Default;
			this.Command5.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.Command5.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Command5.Location = new System.Drawing.Point(144, 24);
			this.Command5.Name = "Command5";
			this.Command5.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Command5.Size = new System.Drawing.Size(121, 25);
			this.Command5.TabIndex = 1;
			this.Command5.Text = "Yellow on Bright Blue";
			//
			//Command4
			//
			this.Command4.BackColor = System.Drawing.SystemColors.Control;
			this.Command4.Cursor = System.Windows.Forms.Cursors.Default;
			this.Command4.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.Command4.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Command4.Location = new System.Drawing.Point(24, 24);
			this.Command4.Name = "Command4";
			this.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Command4.Size = new System.Drawing.Size(113, 25);
			this.Command4.TabIndex = 0;
			this.Command4.Text = "Black on Dark Gray";
			//
			//Combo1
			//
			this.Combo1.BackColor = System.Drawing.SystemColors.Window;
			this.Combo1.Cursor = System.Windows.Forms.Cursors.Default;
			this.Combo1.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.Combo1.ForeColor = System.Drawing.SystemColors.WindowText;
			this.Combo1.Location = new System.Drawing.Point(168, 200);
			this.Combo1.Name = "Combo1";
			this.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Combo1.Size = new System.Drawing.Size(81, 22);
			this.Combo1.TabIndex = 20;
			this.Combo1.Text = "Combo1";
			//
			//Command1
			//
			this.Command1.BackColor = System.Drawing.SystemColors.Control;
			this.Command1.Cursor = System.Windows.Forms.Cursors.Default;
			this.Command1.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.Command1.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Command1.Location = new System.Drawing.Point(32, 200);
			this.Command1.Name = "Command1";
			this.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Command1.Size = new System.Drawing.Size(49, 25);
			this.Command1.TabIndex = 19;
			this.Command1.Text = "Button";
			//
			//_Frame1_0
			//
			this._Frame1_0.BackColor = System.Drawing.SystemColors.Control;
			this._Frame1_0.Controls.Add(this.LinkLabel1);
			this._Frame1_0.Controls.Add(this.TextBox1);
			this._Frame1_0.Controls.Add(this.Picture1);
			this._Frame1_0.Controls.Add(this.List8);
			this._Frame1_0.Controls.Add(this.Label7);
			this._Frame1_0.Controls.Add(this.Option1);
			this._Frame1_0.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8.25), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this._Frame1_0.ForeColor = System.Drawing.SystemColors.ControlText;
			this._Frame1_0.Location = new System.Drawing.Point(8, 176);
			this._Frame1_0.Name = "_Frame1_0";
			this._Frame1_0.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this._Frame1_0.Size = new System.Drawing.Size(513, 105);
			this._Frame1_0.TabIndex = 17;
			this._Frame1_0.TabStop = false;
			this._Frame1_0.Text = "Move cursor over these controls to see tooltips";
			//
			//LinkLabel1
			//
			this.LinkLabel1.Location = new System.Drawing.Point(344, 72);
			this.LinkLabel1.Name = "LinkLabel1";
			this.LinkLabel1.Size = new System.Drawing.Size(100, 16);
			this.LinkLabel1.TabIndex = 7;
			this.LinkLabel1.TabStop = true;
			this.LinkLabel1.Text = "LinkLabel1";
			//
			//TextBox1
			//
			this.TextBox1.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8.25), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.TextBox1.Location = new System.Drawing.Point(88, 24);
			this.TextBox1.Name = "TextBox1";
			this.TextBox1.Size = new System.Drawing.Size(56, 20);
			this.TextBox1.TabIndex = 0;
			this.TextBox1.Text = "TextBox1";
			//
			//Picture1
			//
			this.Picture1.BackColor = System.Drawing.SystemColors.Control;
			this.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.Picture1.Cursor = System.Windows.Forms.Cursors.Default;
			this.Picture1.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.Picture1.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Picture1.Location = new System.Drawing.Point(328, 24);
			this.Picture1.Name = "Picture1";
			this.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Picture1.Size = new System.Drawing.Size(57, 33);
			this.Picture1.TabIndex = 6;
			this.Picture1.TabStop = false;
			//
			//List8
			//
			this.List8.BackColor = System.Drawing.SystemColors.Window;
			this.List8.Cursor = System.Windows.Forms.Cursors.Default;
			this.List8.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.List8.ForeColor = System.Drawing.SystemColors.WindowText;
			this.List8.ItemHeight = 14;
			this.List8.Location = new System.Drawing.Point(248, 24);
			this.List8.Name = "List8";
			this.List8.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.List8.Size = new System.Drawing.Size(65, 18);
			this.List8.TabIndex = 1;
			//
			//Label7
			//
			this.Label7.BackColor = System.Drawing.SystemColors.Control;
			this.Label7.Cursor = System.Windows.Forms.Cursors.Default;
			this.Label7.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.Label7.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Label7.Location = new System.Drawing.Point(256, 72);
			this.Label7.Name = "Label7";
			this.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Label7.Size = new System.Drawing.Size(41, 17);
			this.Label7.TabIndex = 3;
			this.Label7.Text = "Label7";
			//
			//Label11
			//
			this.Label11.BackColor = System.Drawing.SystemColors.Control;
			this.Label11.Cursor = System.Windows.Forms.Cursors.Default;
			this.Label11.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8.25), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.Label11.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Label11.Location = new System.Drawing.Point(280, 80);
			this.Label11.Name = "Label11";
			this.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Label11.Size = new System.Drawing.Size(73, 17);
			this.Label11.TabIndex = 11;
			this.Label11.Text = "Delay Secs";
			//
			//Label10
			//
			this.Label10.BackColor = System.Drawing.SystemColors.Control;
			this.Label10.Cursor = System.Windows.Forms.Cursors.Default;
			this.Label10.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8.25), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.Label10.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Label10.Location = new System.Drawing.Point(144, 80);
			this.Label10.Name = "Label10";
			this.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Label10.Size = new System.Drawing.Size(73, 17);
			this.Label10.TabIndex = 9;
			this.Label10.Text = "Visible Secs";
			//
			//Label5
			//
			this.Label5.BackColor = System.Drawing.SystemColors.Control;
			this.Label5.Cursor = System.Windows.Forms.Cursors.Default;
			this.Label5.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.Label5.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Label5.Location = new System.Drawing.Point(296, 160);
			this.Label5.Name = "Label5";
			this.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Label5.Size = new System.Drawing.Size(41, 17);
			this.Label5.TabIndex = 18;
			this.Label5.Text = "Label5";
			//
			//Label4
			//
			this.Label4.BackColor = System.Drawing.SystemColors.Control;
			this.Label4.Cursor = System.Windows.Forms.Cursors.Default;
			this.Label4.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8.25), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.Label4.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Label4.Location = new System.Drawing.Point(320, 48);
			this.Label4.Name = "Label4";
			this.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Label4.Size = new System.Drawing.Size(105, 17);
			this.Label4.TabIndex = 5;
			this.Label4.Text = "Foreground Color";
			//
			//Label3
			//
			this.Label3.BackColor = System.Drawing.SystemColors.Control;
			this.Label3.Cursor = System.Windows.Forms.Cursors.Default;
			this.Label3.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8.25), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.Label3.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Label3.Location = new System.Drawing.Point(8, 8);
			this.Label3.Name = "Label3";
			this.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Label3.Size = new System.Drawing.Size(41, 17);
			this.Label3.TabIndex = 0;
			this.Label3.Text = "Title";
			//
			//Label2
			//
			this.Label2.BackColor = System.Drawing.SystemColors.Control;
			this.Label2.Cursor = System.Windows.Forms.Cursors.Default;
			this.Label2.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8.25), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.Label2.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Label2.Location = new System.Drawing.Point(144, 8);
			this.Label2.Name = "Label2";
			this.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Label2.Size = new System.Drawing.Size(41, 17);
			this.Label2.TabIndex = 1;
			this.Label2.Text = "Text";
			//
			//Label8
			//
			this.Label8.BackColor = System.Drawing.SystemColors.Control;
			this.Label8.Cursor = System.Windows.Forms.Cursors.Default;
			this.Label8.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.Label8.ForeColor = System.Drawing.Color.FromArgb(192, 0, 0);
			this.Label8.Location = new System.Drawing.Point(8, 360);
			this.Label8.Name = "Label8";
			this.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Label8.Size = new System.Drawing.Size(513, 33);
			this.Label8.TabIndex = 22;
			this.Label8.Text = "Balloon Tooltips .NET offers many advantages over the conventional ToolTip compon" + "ent including speech, multiple line text, titles, icons, sound, backcolor, and f" + "orecolor.";
			//
			//Label1
			//
			this.Label1.BackColor = System.Drawing.SystemColors.Control;
			this.Label1.Cursor = System.Windows.Forms.Cursors.Default;
			this.Label1.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8.25), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.Label1.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Label1.Location = new System.Drawing.Point(320, 16);
			this.Label1.Name = "Label1";
			this.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Label1.Size = new System.Drawing.Size(105, 17);
			this.Label1.TabIndex = 4;
			this.Label1.Text = "Background Color";
			//
			//cmdForeColor
			//
			this.cmdForeColor.BackColor = System.Drawing.SystemColors.Control;
			this.cmdForeColor.Cursor = System.Windows.Forms.Cursors.Default;
			this.cmdForeColor.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.cmdForeColor.ForeColor = System.Drawing.SystemColors.ControlText;
			this.cmdForeColor.Location = new System.Drawing.Point(472, 40);
			this.cmdForeColor.Name = "cmdForeColor";
			this.cmdForeColor.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.cmdForeColor.Size = new System.Drawing.Size(49, 25);
			this.cmdForeColor.TabIndex = 7;
			this.cmdForeColor.Text = "Select";
			this.ToolTip1.SetToolTip(this.cmdForeColor, " Select forecolor for tooltip ");
			//
			//cmdBackColor
			//
			this.cmdBackColor.BackColor = System.Drawing.SystemColors.Control;
			this.cmdBackColor.Cursor = System.Windows.Forms.Cursors.Default;
			this.cmdBackColor.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.cmdBackColor.ForeColor = System.Drawing.SystemColors.ControlText;
			this.cmdBackColor.Location = new System.Drawing.Point(472, 8);
			this.cmdBackColor.Name = "cmdBackColor";
			this.cmdBackColor.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.cmdBackColor.Size = new System.Drawing.Size(49, 25);
			this.cmdBackColor.TabIndex = 6;
			this.cmdBackColor.Text = "Select";
			this.ToolTip1.SetToolTip(this.cmdBackColor, " Select backcolor for tooltip ");
			//
			//Command2
			//
			this.Command2.BackColor = System.Drawing.SystemColors.Control;
			this.Command2.Cursor = System.Windows.Forms.Cursors.Default;
			this.Command2.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.Command2.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Command2.Location = new System.Drawing.Point(104, 144);
			this.Command2.Name = "Command2";
			this.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Command2.Size = new System.Drawing.Size(96, 25);
			this.Command2.TabIndex = 15;
			this.Command2.Text = "&Clear ToolTips";
			this.ToolTip1.SetToolTip(this.Command2, " Destroy tooltips ");
			//
			//Command3
			//
			this.Command3.BackColor = System.Drawing.SystemColors.Control;
			this.Command3.Cursor = System.Windows.Forms.Cursors.Default;
			this.Command3.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.Command3.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Command3.Location = new System.Drawing.Point(8, 144);
			this.Command3.Name = "Command3";
			this.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Command3.Size = new System.Drawing.Size(88, 24);
			this.Command3.TabIndex = 13;
			this.Command3.Text = "&Set ToolTips";
			this.ToolTip1.SetToolTip(this.Command3, " Create tooltips using selected properties ");
			//
			//txtReshow
			//
			this.txtReshow.AcceptsReturn = true;
			this.txtReshow.AutoSize = false;
			this.txtReshow.BackColor = System.Drawing.SystemColors.Window;
			this.txtReshow.Cursor = System.Windows.Forms.Cursors.IBeam;
			this.txtReshow.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.txtReshow.ForeColor = System.Drawing.SystemColors.WindowText;
			this.txtReshow.Location = new System.Drawing.Point(488, 80);
			this.txtReshow.MaxLength = 0;
			this.txtReshow.Name = "txtReshow";
			this.txtReshow.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.txtReshow.Size = new System.Drawing.Size(33, 19);
			this.txtReshow.TabIndex = 33;
			this.txtReshow.Text = "1";
			//
			//Label6
			//
			this.Label6.BackColor = System.Drawing.SystemColors.Control;
			this.Label6.Cursor = System.Windows.Forms.Cursors.Default;
			this.Label6.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8.25), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.Label6.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Label6.Location = new System.Drawing.Point(400, 80);
			this.Label6.Name = "Label6";
			this.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Label6.Size = new System.Drawing.Size(80, 17);
			this.Label6.TabIndex = 32;
			this.Label6.Text = "Reshow Secs";
			//
			//txtOpacity
			//
			this.txtOpacity.Location = new System.Drawing.Point(144, 112);
			this.txtOpacity.Name = "txtOpacity";
			this.txtOpacity.Size = new System.Drawing.Size(40, 20);
			this.txtOpacity.TabIndex = 39;
			this.txtOpacity.Text = "255";
			this.ToolTip1.SetToolTip(this.txtOpacity, " Transparency factor 0 through 255 ");
			//
			//Button1
			//
			this.Button1.Location = new System.Drawing.Point(344, 152);
			this.Button1.Name = "Button1";
			this.Button1.Size = new System.Drawing.Size(80, 23);
			this.Button1.TabIndex = 40;
			this.Button1.Text = "Show Tooltip";
			this.ToolTip1.SetToolTip(this.Button1, " Create and show an on demand modal tooltip ");
			//
			//Button2
			//
			this.Button2.BackColor = System.Drawing.SystemColors.Control;
			this.Button2.Cursor = System.Windows.Forms.Cursors.Default;
			this.Button2.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8.25), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.Button2.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Button2.Location = new System.Drawing.Point(176, 400);
			this.Button2.Name = "Button2";
			this.Button2.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Button2.Size = new System.Drawing.Size(176, 25);
			this.Button2.TabIndex = 34;
			this.Button2.Text = "Show Tooltip Window Handles";
			//
			//Button3
			//
			this.Button3.Location = new System.Drawing.Point(440, 152);
			this.Button3.Name = "Button3";
			this.Button3.Size = new System.Drawing.Size(80, 23);
			this.Button3.TabIndex = 41;
			this.Button3.Text = "Show Tooltip";
			this.ToolTip1.SetToolTip(this.Button3, " Create and show an on demand non-modal tooltip ");
			//
			//Button4
			//
			this.Button4.BackColor = System.Drawing.SystemColors.Control;
			this.Button4.Cursor = System.Windows.Forms.Cursors.Default;
			this.Button4.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.Button4.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Button4.Location = new System.Drawing.Point(208, 144);
			this.Button4.Name = "Button4";
			this.Button4.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Button4.Size = new System.Drawing.Size(88, 25);
			this.Button4.TabIndex = 42;
			this.Button4.Text = "&Move Cursor";
			this.ToolTip1.SetToolTip(this.Button4, " Destroy tooltips ");
			//
			//chkShadow
			//
			this.chkShadow.Checked = true;
			this.chkShadow.CheckState = System.Windows.Forms.CheckState.Checked;
			this.chkShadow.Location = new System.Drawing.Point(8, 120);
			this.chkShadow.Name = "chkShadow";
			this.chkShadow.Size = new System.Drawing.Size(64, 16);
			this.chkShadow.TabIndex = 35;
			this.chkShadow.Text = "Shadow";
			//
			//cboVoice
			//
			this.cboVoice.Location = new System.Drawing.Point(224, 112);
			this.cboVoice.Name = "cboVoice";
			this.cboVoice.Size = new System.Drawing.Size(112, 22);
			this.cboVoice.TabIndex = 36;
			//
			//Label9
			//
			this.Label9.BackColor = System.Drawing.SystemColors.Control;
			this.Label9.Cursor = System.Windows.Forms.Cursors.Default;
			this.Label9.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8.25), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.Label9.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Label9.Location = new System.Drawing.Point(184, 112);
			this.Label9.Name = "Label9";
			this.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Label9.Size = new System.Drawing.Size(40, 17);
			this.Label9.TabIndex = 37;
			this.Label9.Text = "Voice";
			//
			//Label12
			//
			this.Label12.BackColor = System.Drawing.SystemColors.Control;
			this.Label12.Cursor = System.Windows.Forms.Cursors.Default;
			this.Label12.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8.25), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.Label12.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Label12.Location = new System.Drawing.Point(88, 120);
			this.Label12.Name = "Label12";
			this.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Label12.Size = new System.Drawing.Size(48, 17);
			this.Label12.TabIndex = 38;
			this.Label12.Text = "Opacity";
			//
			//frm_Main
			//
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.BackColor = System.Drawing.SystemColors.ActiveBorder;
			this.ClientSize = new System.Drawing.Size(531, 434);
			this.Controls.Add(this.Button4);
			this.Controls.Add(this.Button3);
			this.Controls.Add(this.Button1);
			this.Controls.Add(this.txtOpacity);
			this.Controls.Add(this.Label12);
			this.Controls.Add(this.Label9);
			this.Controls.Add(this.cboVoice);
			this.Controls.Add(this.chkShadow);
			this.Controls.Add(this.Button2);
			this.Controls.Add(this.txtReshow);
			this.Controls.Add(this.Label6);
			this.Controls.Add(this.txtDelay);
			this.Controls.Add(this.txtVisible);
			this.Controls.Add(this.frmIcons);
			this.Controls.Add(this.txtTitle);
			this.Controls.Add(this.frmStyle);
			this.Controls.Add(this.cmdForeColor);
			this.Controls.Add(this.cmdBackColor);
			this.Controls.Add(this.picForeColor);
			this.Controls.Add(this.picBackColor);
			this.Controls.Add(this.txtText);
			this.Controls.Add(this.Command9);
			this.Controls.Add(this.Command7);
			this.Controls.Add(this.Command2);
			this.Controls.Add(this.Check1);
			this.Controls.Add(this.VScroll1);
			this.Controls.Add(this.HScroll1);
			this.Controls.Add(this.Command6);
			this.Controls.Add(this.Frame2);
			this.Controls.Add(this.Combo1);
			this.Controls.Add(this.Command1);
			this.Controls.Add(this._Frame1_0);
			this.Controls.Add(this.Command3);
			this.Controls.Add(this.Label11);
			this.Controls.Add(this.Label10);
			this.Controls.Add(this.Label5);
			this.Controls.Add(this.Label4);
			this.Controls.Add(this.Label3);
			this.Controls.Add(this.Label2);
			this.Controls.Add(this.Label8);
			this.Controls.Add(this.Label1);
			this.Cursor = System.Windows.Forms.Cursors.Default;
			this.Font = new System.Drawing.Font("Arial", System.Convert.ToSingle(8), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
			this.KeyPreview = true;
			this.Location = new System.Drawing.Point(3, 29);
			this.MaximizeBox = false;
			this.Name = "frm_Main";
			this.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "Balloon Tooltips .NET Demo";
			this.frmIcons.ResumeLayout(false);
			this.frmStyle.ResumeLayout(false);
			this.Frame2.ResumeLayout(false);
			this._Frame1_0.ResumeLayout(false);
			this.ResumeLayout(false);
		}
		#endregion
	}
}
