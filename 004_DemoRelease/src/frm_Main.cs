/*
 * Runs the demo form: Main starts the message loop, and the property setters in the Upgrade
 * Support region attach each control's event handler when InitializeComponent assigns the control.
 * The handlers read the form's inputs and pass them to the shared object Module1.BalloonOCX1 to
 * create and show on-demand tooltips. Those inputs are the title and text boxes, the colour
 * swatches, the icon and style radio buttons, the shadow check box, the opacity box and the voice
 * combo. The colour buttons and preset buttons only change the BackColor of picBackColor and
 * picForeColor, and that BackColor is the state later read as the tooltip colours. The Leave and
 * TextChanged handlers on the timing and opacity boxes replace out-of-range text with fixed
 * values, so later conversions see a usable number. Activated shows a one-time welcome tooltip,
 * guarded by the Loaded flag.
 */
using System.Drawing;
using System.Windows.Forms;
using Microsoft.CSharp;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using static GardeVel.CustomTip;
using System;

namespace DemoRelease
{
	internal partial class frm_Main : System.Windows.Forms.Form
	{
	/// <summary>
	/// Windows Forms needs a single-threaded apartment for common dialogs such as ColorDialog.
	/// Application.Run shows the form and pumps messages until the form closes.
	/// </summary>
	[STAThread]
	public static void Main()
	{
		System.Windows.Forms.Application.Run(new frm_Main());
	}
		#region Upgrade Support
		/// <summary>
		/// Backing fields for the control properties below. Code should assign the properties, not
		/// these fields, because the setters are where event handlers are detached and attached.
		/// </summary>
		private TextBox _txtDelay;
		private TextBox _txtVisible;
		private RadioButton _optError;
		private RadioButton _optWarn;
		private RadioButton _optInfo;
		private GroupBox _frmIcons;
		private TextBox _txtTitle;
		private RadioButton _optBalloon;
		private RadioButton _optStandard;
		private GroupBox _frmStyle;
		private Button _cmdForeColor;
		private Button _cmdBackColor;
		private PictureBox _picForeColor;
		private PictureBox _picBackColor;
		private TextBox _txtText;
		private Button _Command9;
		private Button _Command7;
		private Button _Command2;
		private RadioButton _Option1;
		private CheckBox _Check1;
		private VScrollBar _VScroll1;
		private HScrollBar _HScroll1;
		private Button _Command6;
		private Button _Command8;
		private Button _Command5;
		private Button _Command4;
		private GroupBox _Frame2;
		private Button _Command1;
		private PictureBox _Picture1;
		private ListBox _List8;
		private Label _Label7;
		private GroupBox __Frame1_0;
		private Button _Command3;
		private Label _Label11;
		private Label _Label10;
		private Label _Label5;
		private Label _Label4;
		private Label _Label3;
		private Label _Label2;
		private Label _Label8;
		private Label _Label1;
		private ColorDialog _ColorDialog1;
		private TextBox _TextBox1;
		private TextBox _txtReshow;
		private Label _Label6;
		private Button _Button2;
		private LinkLabel _LinkLabel1;
		private CheckBox _chkShadow;
		private ComboBox _cboVoice;
		private Label _Label9;
		private ComboBox _Combo1;
		private Label _Label12;
		private TextBox _txtOpacity;
		private Button _Button1;
		private Button _Button3;
		private Button _Button4;

		/// <summary>
		/// When InitializeComponent runs "this.txtDelay = new TextBox()", it goes through this
		/// setter, and that is the only place txtDelay_Leave is attached. Assigning a different
		/// control later moves the handler off the old box before hooking the new one, so the old
		/// box never fires it. Synchronized makes the setter lock on the form instance while it
		/// swaps.
		/// </summary>
		public virtual TextBox txtDelay { get { return _txtDelay; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_txtDelay != null) {
					_txtDelay.Leave -= txtDelay_Leave;
				}
				_txtDelay = value;
				if (_txtDelay != null) {
					_txtDelay.Leave += txtDelay_Leave;
				}
			}
		}
		/// <summary>
		/// This box gets two handlers. TextChanged checks the value on every edit, and Leave
		/// applies a fallback when focus moves away.
		/// </summary>
		public virtual TextBox txtVisible { get { return _txtVisible; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_txtVisible != null) {
					_txtVisible.TextChanged -= txtVisible_TextChanged;
					_txtVisible.Leave -= txtVisible_Leave;
				}
				_txtVisible = value;
				if (_txtVisible != null) {
					_txtVisible.TextChanged += txtVisible_TextChanged;
					_txtVisible.Leave += txtVisible_Leave;
				}
			}
		}
		/// <summary>
		/// Setters like this one, with empty blocks, only store the control. No event of this
		/// control is handled here.
		/// </summary>
		public virtual RadioButton optError { get { return _optError; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_optError != null) {
				}
				_optError = value;
				if (_optError != null) {
				}
			}
		}
		public virtual RadioButton optWarn { get { return _optWarn; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_optWarn != null) {
				}
				_optWarn = value;
				if (_optWarn != null) {
				}
			}
		}
		public virtual RadioButton optInfo { get { return _optInfo; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_optInfo != null) {
				}
				_optInfo = value;
				if (_optInfo != null) {
				}
			}
		}
		public virtual GroupBox frmIcons { get { return _frmIcons; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_frmIcons != null) {
				}
				_frmIcons = value;
				if (_frmIcons != null) {
				}
			}
		}
		public virtual TextBox txtTitle { get { return _txtTitle; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_txtTitle != null) {
				}
				_txtTitle = value;
				if (_txtTitle != null) {
				}
			}
		}
		public virtual RadioButton optBalloon { get { return _optBalloon; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_optBalloon != null) {
				}
				_optBalloon = value;
				if (_optBalloon != null) {
				}
			}
		}
		public virtual RadioButton optStandard { get { return _optStandard; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_optStandard != null) {
				}
				_optStandard = value;
				if (_optStandard != null) {
				}
			}
		}
		public virtual GroupBox frmStyle { get { return _frmStyle; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_frmStyle != null) {
				}
				_frmStyle = value;
				if (_frmStyle != null) {
				}
			}
		}
		/// <summary>
		/// Clicks on this button go to cmdForeColor_Click, which updates the foreground swatch.
		/// </summary>
		public virtual Button cmdForeColor { get { return _cmdForeColor; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_cmdForeColor != null) {
					_cmdForeColor.Click -= cmdForeColor_Click;
				}
				_cmdForeColor = value;
				if (_cmdForeColor != null) {
					_cmdForeColor.Click += cmdForeColor_Click;
				}
			}
		}
		public virtual Button cmdBackColor { get { return _cmdBackColor; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_cmdBackColor != null) {
					_cmdBackColor.Click -= cmdBackColor_Click;
				}
				_cmdBackColor = value;
				if (_cmdBackColor != null) {
					_cmdBackColor.Click += cmdBackColor_Click;
				}
			}
		}
		public virtual PictureBox picForeColor { get { return _picForeColor; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_picForeColor != null) {
				}
				_picForeColor = value;
				if (_picForeColor != null) {
				}
			}
		}
		public virtual PictureBox picBackColor { get { return _picBackColor; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_picBackColor != null) {
				}
				_picBackColor = value;
				if (_picBackColor != null) {
				}
			}
		}
		public virtual TextBox txtText { get { return _txtText; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_txtText != null) {
				}
				_txtText = value;
				if (_txtText != null) {
				}
			}
		}
		public virtual Button Command9 { get { return _Command9; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_Command9 != null) {
					_Command9.Click -= Command9_Click;
				}
				_Command9 = value;
				if (_Command9 != null) {
					_Command9.Click += Command9_Click;
				}
			}
		}
		public virtual Button Command7 { get { return _Command7; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_Command7 != null) {
					_Command7.Click -= Command7_Click;
				}
				_Command7 = value;
				if (_Command7 != null) {
					_Command7.Click += Command7_Click;
				}
			}
		}
		public virtual Button Command2 { get { return _Command2; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_Command2 != null) {
					_Command2.Click -= Command2_Click;
				}
				_Command2 = value;
				if (_Command2 != null) {
					_Command2.Click += Command2_Click;
				}
			}
		}
		public virtual RadioButton Option1 { get { return _Option1; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_Option1 != null) {
				}
				_Option1 = value;
				if (_Option1 != null) {
				}
			}
		}
		public virtual CheckBox Check1 { get { return _Check1; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_Check1 != null) {
				}
				_Check1 = value;
				if (_Check1 != null) {
				}
			}
		}
		public virtual VScrollBar VScroll1 { get { return _VScroll1; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_VScroll1 != null) {
				}
				_VScroll1 = value;
				if (_VScroll1 != null) {
				}
			}
		}
		public virtual HScrollBar HScroll1 { get { return _HScroll1; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_HScroll1 != null) {
				}
				_HScroll1 = value;
				if (_HScroll1 != null) {
				}
			}
		}
		public virtual Button Command6 { get { return _Command6; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_Command6 != null) {
					_Command6.Click -= Command6_Click;
				}
				_Command6 = value;
				if (_Command6 != null) {
					_Command6.Click += Command6_Click;
				}
			}
		}
		public virtual Button Command8 { get { return _Command8; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_Command8 != null) {
					_Command8.Click -= Command8_Click;
				}
				_Command8 = value;
				if (_Command8 != null) {
					_Command8.Click += Command8_Click;
				}
			}
		}
		public virtual Button Command5 { get { return _Command5; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_Command5 != null) {
					_Command5.Click -= Command5_Click;
				}
				_Command5 = value;
				if (_Command5 != null) {
					_Command5.Click += Command5_Click;
				}
			}
		}
		public virtual Button Command4 { get { return _Command4; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_Command4 != null) {
					_Command4.Click -= Command4_Click;
				}
				_Command4 = value;
				if (_Command4 != null) {
					_Command4.Click += Command4_Click;
				}
			}
		}
		public virtual GroupBox Frame2 { get { return _Frame2; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_Frame2 != null) {
					_Frame2.Enter -= Frame2_Enter;
				}
				_Frame2 = value;
				if (_Frame2 != null) {
					_Frame2.Enter += Frame2_Enter;
				}
			}
		}
		public virtual Button Command1 { get { return _Command1; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_Command1 != null) {
					_Command1.Click -= Command1_Click;
				}
				_Command1 = value;
				if (_Command1 != null) {
					_Command1.Click += Command1_Click;
				}
			}
		}
		public virtual PictureBox Picture1 { get { return _Picture1; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_Picture1 != null) {
				}
				_Picture1 = value;
				if (_Picture1 != null) {
				}
			}
		}
		public virtual ListBox List8 { get { return _List8; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_List8 != null) {
				}
				_List8 = value;
				if (_List8 != null) {
				}
			}
		}
		public virtual Label Label7 { get { return _Label7; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_Label7 != null) {
				}
				_Label7 = value;
				if (_Label7 != null) {
				}
			}
		}
		/// <summary>
		/// The property is named _Frame1_0 and its field __Frame1_0 has two leading underscores.
		/// Keep the two apart when editing, because the designer assigns through the property.
		/// </summary>
		public virtual GroupBox _Frame1_0 { get { return __Frame1_0; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (__Frame1_0 != null) {
					__Frame1_0.Enter -= _Frame1_0_Enter;
				}
				__Frame1_0 = value;
				if (__Frame1_0 != null) {
					__Frame1_0.Enter += _Frame1_0_Enter;
				}
			}
		}
		public virtual Button Command3 { get { return _Command3; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_Command3 != null) {
					_Command3.Click -= Command3_Click;
				}
				_Command3 = value;
				if (_Command3 != null) {
					_Command3.Click += Command3_Click;
				}
			}
		}
		public virtual Label Label11 { get { return _Label11; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_Label11 != null) {
				}
				_Label11 = value;
				if (_Label11 != null) {
				}
			}
		}
		public virtual Label Label10 { get { return _Label10; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_Label10 != null) {
				}
				_Label10 = value;
				if (_Label10 != null) {
				}
			}
		}
		public virtual Label Label5 { get { return _Label5; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_Label5 != null) {
					_Label5.Click -= Label5_Click;
				}
				_Label5 = value;
				if (_Label5 != null) {
					_Label5.Click += Label5_Click;
				}
			}
		}
		public virtual Label Label4 { get { return _Label4; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_Label4 != null) {
				}
				_Label4 = value;
				if (_Label4 != null) {
				}
			}
		}
		public virtual Label Label3 { get { return _Label3; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_Label3 != null) {
				}
				_Label3 = value;
				if (_Label3 != null) {
				}
			}
		}
		public virtual Label Label2 { get { return _Label2; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_Label2 != null) {
				}
				_Label2 = value;
				if (_Label2 != null) {
				}
			}
		}
		public virtual Label Label8 { get { return _Label8; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_Label8 != null) {
				}
				_Label8 = value;
				if (_Label8 != null) {
				}
			}
		}
		public virtual Label Label1 { get { return _Label1; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_Label1 != null) {
				}
				_Label1 = value;
				if (_Label1 != null) {
				}
			}
		}
		/// <summary>
		/// A single dialog instance serves both colour buttons, so each time it opens it starts
		/// from the last colour picked with either button.
		/// </summary>
		internal virtual ColorDialog ColorDialog1 { get { return _ColorDialog1; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_ColorDialog1 != null) {
				}
				_ColorDialog1 = value;
				if (_ColorDialog1 != null) {
				}
			}
		}
		internal virtual TextBox TextBox1 { get { return _TextBox1; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_TextBox1 != null) {
				}
				_TextBox1 = value;
				if (_TextBox1 != null) {
				}
			}
		}
		public virtual TextBox txtReshow { get { return _txtReshow; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_txtReshow != null) {
					_txtReshow.Leave -= txtReshow_Leave;
				}
				_txtReshow = value;
				if (_txtReshow != null) {
					_txtReshow.Leave += txtReshow_Leave;
				}
			}
		}
		public virtual Label Label6 { get { return _Label6; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_Label6 != null) {
				}
				_Label6 = value;
				if (_Label6 != null) {
				}
			}
		}
		public virtual Button Button2 { get { return _Button2; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_Button2 != null) {
					_Button2.Click -= Button2_Click;
				}
				_Button2 = value;
				if (_Button2 != null) {
					_Button2.Click += Button2_Click;
				}
			}
		}
		internal virtual LinkLabel LinkLabel1 { get { return _LinkLabel1; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_LinkLabel1 != null) {
				}
				_LinkLabel1 = value;
				if (_LinkLabel1 != null) {
				}
			}
		}
		internal virtual CheckBox chkShadow { get { return _chkShadow; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_chkShadow != null) {
				}
				_chkShadow = value;
				if (_chkShadow != null) {
				}
			}
		}
		/// <summary>
		/// Each selection change pushes the new index straight to the shared tooltip object.
		/// </summary>
		internal virtual ComboBox cboVoice { get { return _cboVoice; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_cboVoice != null) {
					_cboVoice.SelectedIndexChanged -= cboVoice_SelectedIndexChanged;
				}
				_cboVoice = value;
				if (_cboVoice != null) {
					_cboVoice.SelectedIndexChanged += cboVoice_SelectedIndexChanged;
				}
			}
		}
		public virtual Label Label9 { get { return _Label9; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_Label9 != null) {
				}
				_Label9 = value;
				if (_Label9 != null) {
				}
			}
		}
		public virtual ComboBox Combo1 { get { return _Combo1; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_Combo1 != null) {
				}
				_Combo1 = value;
				if (_Combo1 != null) {
				}
			}
		}
		public virtual Label Label12 { get { return _Label12; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_Label12 != null) {
				}
				_Label12 = value;
				if (_Label12 != null) {
				}
			}
		}
		/// <summary>
		/// TextChanged re-checks the opacity on every keystroke, not only when focus leaves.
		/// </summary>
		internal virtual TextBox txtOpacity { get { return _txtOpacity; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_txtOpacity != null) {
					_txtOpacity.TextChanged -= txtOpacity_TextChanged;
				}
				_txtOpacity = value;
				if (_txtOpacity != null) {
					_txtOpacity.TextChanged += txtOpacity_TextChanged;
				}
			}
		}
		internal virtual Button Button1 { get { return _Button1; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_Button1 != null) {
					_Button1.Click -= Button1_Click;
				}
				_Button1 = value;
				if (_Button1 != null) {
					_Button1.Click += Button1_Click;
				}
			}
		}
		internal virtual Button Button3 { get { return _Button3; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_Button3 != null) {
					_Button3.Click -= Button3_Click;
				}
				_Button3 = value;
				if (_Button3 != null) {
					_Button3.Click += Button3_Click;
				}
			}
		}
		public virtual Button Button4 { get { return _Button4; } [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set {
				if (_Button4 != null) {
					_Button4.Click -= Button4_Click;
				}
				_Button4 = value;
				if (_Button4 != null) {
					_Button4.Click += Button4_Click;
				}
			}
		}
		#endregion
		#region Autogenerated Form Code
		/// <summary>
		/// Activated fires each time the form regains focus, so this flag stays false only until
		/// the first activation has shown the welcome tooltip.
		/// </summary>
		private bool Loaded;
		/// <summary>
		/// This is the standard WinForms ToolTip. It carries the hover texts that
		/// InitializeComponent sets on the command buttons and is separate from the balloons made
		/// through Module1.BalloonOCX1.
		/// </summary>
		public System.Windows.Forms.ToolTip ToolTip1;
		#endregion

		/// <summary>
		/// The form-level events are hooked before InitializeComponent. The control-level handlers
		/// are attached during InitializeComponent by the property setters as each control is
		/// assigned.
		/// </summary>
		public frm_Main()
		{
			base.Load += frm_Main_Load;
			base.Activated += frm_Main_Activated;
			base.Enter += frm_Main_Enter;
			InitializeComponent();
		}

		/// <summary>
		/// The DialogResult is not checked, so after Cancel the swatch takes whatever Color the
		/// shared dialog already held. The swatch's BackColor is what the tooltip-creating handlers
		/// later read as the foreground colour.
		/// </summary>
		private void cmdForeColor_Click(object eventSender, System.EventArgs eventArgs)
		{
			ColorDialog1.ShowDialog();
			picForeColor.BackColor = ColorDialog1.Color;
		}

		/// <summary>
		/// Works the same way as cmdForeColor_Click but sets the background swatch, which is read
		/// as the tooltip back colour.
		/// </summary>
		private void cmdBackColor_Click(object eventSender, System.EventArgs eventArgs)
		{
			ColorDialog1.ShowDialog();
			picBackColor.BackColor = ColorDialog1.Color;
		}

		/// <summary>
		/// Preset scheme: it sets both swatches, then calls Command3_Click with Command3 as sender,
		/// so the new colours take effect the same way as a press of that button. Here the scheme
		/// is DarkGray background with Black text.
		/// </summary>
		private void Command4_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			picBackColor.BackColor = Color.DarkGray;
			picForeColor.BackColor = Color.Black;
			Command3_Click(Command3, new System.EventArgs());
		}

		/// <summary>
		/// Same preset pattern with a Blue background and Yellow text.
		/// </summary>
		private void Command5_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			picBackColor.BackColor = Color.Blue;
			picForeColor.BackColor = Color.Yellow;
			Command3_Click(Command3, new System.EventArgs());
		}

		/// <summary>
		/// Same preset pattern with a LightSkyBlue background and DarkBlue text.
		/// </summary>
		private void Command6_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			picBackColor.BackColor = Color.LightSkyBlue;
			picForeColor.BackColor = Color.DarkBlue;
			Command3_Click(Command3, new System.EventArgs());
		}

		/// <summary>
		/// ShowDialog blocks this handler until the second form closes.
		/// </summary>
		private void Command7_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			Form1 form = new Form1();
			form.ShowDialog();
		}

		private void Command9_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			try
			{
			// The file name is appended directly to AppPath, so AppPath needs a trailing separator
			// for the path to resolve. Any exception from Process.Start, such as a missing file,
			// is shown in a message box.
			string file = Module1.AppPath + "balloons.pdf";
			System.Diagnostics.Process.Start(file);
			}
			catch (Exception ex)
			{
				// A style of 0 is OK-only, and null leaves the title to MsgBox's default.
				Interaction.MsgBox(ex.Message, 0, null);
			}
		}


		/// <summary>
		/// Conversion.Val reads only the leading numeric characters. "abc" and "" both give 0 and
		/// are replaced with "1000", while "250ms" gives 250 and is kept as typed. The replacement
		/// differs from the designer's starting value of "500".
		/// </summary>
		private void txtDelay_Leave(System.Object eventSender, System.EventArgs eventArgs)
		{
			if (Conversion.Val(txtDelay.Text) <= 0)
				txtDelay.Text = "1000";
		}

		/// <summary>
		/// Same Val rule as txtDelay_Leave. Empty, zero, negative or non-numeric text becomes
		/// "5000".
		/// </summary>
		private void txtVisible_Leave(System.Object eventSender, System.EventArgs eventArgs)
		{
			if (Conversion.Val(txtVisible.Text) <= 0)
				txtVisible.Text = "5000";
		}



		/// <summary>
		/// Same Val rule, with "500" as the fallback. The designer starts this box at "1".
		/// </summary>
		private void txtReshow_Leave(System.Object sender, System.EventArgs e)
		{
			if (Conversion.Val(txtReshow.Text) <= 0)
				txtReshow.Text = "500";
		}

		private void _Frame1_0_Enter(System.Object sender, System.EventArgs e)
		{
		}

		private void Frame2_Enter(System.Object sender, System.EventArgs e)
		{
		}

		private void cboVoice_SelectedIndexChanged(System.Object sender, System.EventArgs e)
		{
			// When the selection is cleared, SelectedIndex is -1, and that value is passed through
			// unchanged.
			Module1.BalloonOCX1.Voice = cboVoice.SelectedIndex;
		}

		private void txtOpacity_TextChanged(System.Object sender, System.EventArgs e)
		{
			// The non-short-circuit | evaluates both Val calls. Example: "300" or "-5" becomes
			// "255", while "" gives Val 0 and stays empty. Setting Text raises TextChanged again,
			// but "255" passes the check, so it stops there. An empty box passes here but makes
			// Conversions.ToByte throw later in Button1_Click and Button3_Click, where the try
			// block catches it.
			if (Conversion.Val(txtOpacity.Text) < 0 | Conversion.Val(txtOpacity.Text) > 255)
			{
				txtOpacity.Text = "255";
			}
		}

		private void Button1_Click(System.Object sender, System.EventArgs e)
		{
			bool shown;
			int R;

			try
			{
			// Interaction.IIf evaluates both branches and returns object, so the nested result is
			// cast back to ToolTipIcon. For example, optInfo unchecked and optWarn checked gives
			// balWarning, and neither checked gives balError. The style comes from optBalloon, the
			// colours from the two swatch BackColors, and the anchor is txtTitle. Icon and sound
			// paths are AppPath plus a bare file name. Conversions.ToByte throws on text outside 0
			// to 255 or on non-numeric text, and the catch below reports it.
			R = Module1.BalloonOCX1.CreateOnDemandTooltip(txtTitle, "Please enter a" + "\r\n" + "tooltip title here", optBalloon.Checked, "Title Field", picBackColor.BackColor, picForeColor.BackColor, (GardeVel.CustomTip.ToolTipIcon)Interaction.IIf(optInfo.Checked, GardeVel.CustomTip.ToolTipIcon.balInfo, Interaction.IIf(optWarn.Checked, GardeVel.CustomTip.ToolTipIcon.balWarning, GardeVel.CustomTip.ToolTipIcon.balError)), chkShadow.Checked, true, Conversions.ToByte(txtOpacity.Text), Module1.MyFont, Module1.AppPath + "help.ico", Module1.AppPath + "enter.wav");


			// The designer's hover text calls Button1 modal and Button3 non-modal. The only
			// difference between their show calls is this second argument, 1 here and 0 in
			// Button3_Click.
			shown = Module1.BalloonOCX1.ShowToolTipCentered(txtTitle, 1);
			}
			catch (Exception ex)
			{
				Interaction.MsgBox(ex.Message, 0, null);
			}

		}

		private void Label5_Click(System.Object sender, System.EventArgs e)
		{

		}

		private void Command1_Click(System.Object sender, System.EventArgs e)
		{

		}

		/// <summary>
		/// If the first attempt fails, Loaded is still set, so the welcome tooltip is tried at most
		/// once per form instance.
		/// </summary>
		private void frm_Main_Activated(object sender, System.EventArgs e)
		{
			if (Loaded)
				return;

			// Refresh paints the form synchronously, so the controls are drawn before the welcome
			// balloon appears over them.
			Refresh();

			bool shown;
			int R;

			try
			{
			// The welcome balloon is anchored on txtOpacity and always uses balloon style, no
			// standard icon, full opacity 255 and the current swatch colours. It passes info.ico
			// and welcome.wav from AppPath.
			R = Module1.BalloonOCX1.CreateOnDemandTooltip(txtOpacity, "Welcome to" + "\r\n" + "Balloon Tooltips .NET", true, "Welcome", picBackColor.BackColor, picForeColor.BackColor, GardeVel.CustomTip.ToolTipIcon.balNone, true, false, (byte)255, Module1.MyFont, Module1.AppPath + "info.ico", Module1.AppPath + "welcome.wav");


			shown = Module1.BalloonOCX1.ShowToolTipCentered(txtOpacity, 1);
			}
			catch (Exception ex)
			{
				// Loaded is set before MsgBox because the message box takes activation away. When
				// it closes, Activated fires again, and without the flag the failing welcome would
				// be retried in a loop.
				Loaded = true;
				Interaction.MsgBox(ex.Message, 0, null);
			}

			Loaded = true;
		}

		private void frm_Main_Enter(object sender, System.EventArgs e)
		{

		}

		/// <summary>
		/// This differs from Button1_Click in four ways: balloon style is forced to true instead of
		/// read from optBalloon, the title and text are fixed, no sound path is passed, and the
		/// show call uses 0 as its second argument. The icon and opacity come from the form the
		/// same way and throw on the same invalid input.
		/// </summary>
		private void Button3_Click(System.Object sender, System.EventArgs e)
		{

			bool shown;
			int R;

			try
			{
			R = Module1.BalloonOCX1.CreateOnDemandTooltip(txtTitle, "This is a non-modal tooltip." + "\r\n" + "Move the mouse cursor over this" + "\r\n" + "tooltip to close it", true, "Non-modal Tooltip", picBackColor.BackColor, picForeColor.BackColor, (GardeVel.CustomTip.ToolTipIcon)Interaction.IIf(optInfo.Checked, GardeVel.CustomTip.ToolTipIcon.balInfo, Interaction.IIf(optWarn.Checked, GardeVel.CustomTip.ToolTipIcon.balWarning, GardeVel.CustomTip.ToolTipIcon.balError)), chkShadow.Checked, true, Conversions.ToByte(txtOpacity.Text), Module1.MyFont, Module1.AppPath + "help.ico");


			shown = Module1.BalloonOCX1.ShowToolTipCentered(txtTitle, 0);
			}
			catch (Exception ex)
			{
				Interaction.MsgBox(ex.Message, 0, null);
			}

		}

		private void Button4_Click(System.Object sender, System.EventArgs e)
		{
			// Command1 is the small "Button" control in the tooltip area, passed here together
			// with true.
			Module1.BalloonOCX1.MoveCursor(Command1, true);
		}

		/// <summary>
		/// The limit of 32767 matches the message text. Any edit that leaves empty or non-numeric
		/// text makes ToInteger throw, so the catch shows a message, for example after every digit
		/// has been deleted.
		/// </summary>
		private void txtVisible_TextChanged(object sender, EventArgs e)
		{
			try
			{
				// Example: "40000" shows the message and sets "32767", which raises TextChanged
				// again and passes both checks. "0" or "-3" becomes "1000", which also passes, so
				// the re-raise ends there.
				if (Conversions.ToInteger(txtVisible.Text) > 32767)
				{
					Interaction.MsgBox("The maximum value is 32767 which is a bit over 32 seconds", 0, null);
					txtVisible.Text = "32767";
					return;
				}

				if (Conversions.ToInteger(txtVisible.Text) < 1)
				{
					txtVisible.Text = "1000";
				}
			}
			catch (Exception ex)
			{
				Interaction.MsgBox(ex.Message, 0, null);
			}
		}
	}
}
