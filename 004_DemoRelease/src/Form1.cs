/*
 * Builds a small dialog with a text box, a check box and a Close button. On Load it attaches
 * tooltips to those controls through the CustomTip instance held in Module1.BalloonOCX1, which
 * frm_Main_Load creates. If that instance is missing, or any CreateTooltip call throws, the error
 * text is shown in a message box and the form still opens.
 */
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using System;

namespace DemoRelease
{
	// Form1: the second form of the demo ("Add tooltips on different form"). Its own controls get
	// tooltips from the shared Module1.BalloonOCX1.
	internal class Form1 : System.Windows.Forms.Form
	{
		private TextBox Text1 = new TextBox();
		private CheckBox Check1 = new CheckBox();
		private Button Command1 = new Button();

		public Form1()
		{
			Text = "Tooltips on a different form";
			ClientSize = new Size(260, 120);
			Font = new Font("Arial", 8);
			StartPosition = FormStartPosition.CenterParent;
			Text1.SetBounds(16, 16, 228, 20);
			Text1.Text = "Text1";
			Check1.SetBounds(16, 48, 228, 20);
			Check1.Text = "Check1";
			Command1.SetBounds(168, 84, 76, 24);
			Command1.Text = "Close";
			Controls.AddRange(new Control[] { Text1, Check1, Command1 });
			Load += Form1_Load;
			Command1.Click += Command1_Click;
		}

		private void Form1_Load(object sender, System.EventArgs e)
		{
			try
			{
				// Both nulls leave the back and fore colour arguments empty, and the timing
				// arguments that frm_Main passes are left out here.
				Module1.BalloonOCX1.CreateTooltip(Text1, true, "Text box", "This tooltip belongs" + "\r\n" + "to another form", null, null, GardeVel.CustomTip.ToolTipIcon.balInfo);
				Module1.BalloonOCX1.CreateTooltip(Check1, true, "Check box", "Tooltips work on" + "\r\n" + "any form", null, null, GardeVel.CustomTip.ToolTipIcon.balWarning);
				// Unlike the two calls above, this one passes false for the style flag and an
				// empty title.
				Module1.BalloonOCX1.CreateTooltip(Command1, false, "", "Closes this form", null, null, GardeVel.CustomTip.ToolTipIcon.balNone);
			}
			catch (Exception ex)
			{
				Interaction.MsgBox(ex.Message, 0, null);
			}
		}

		private void Command1_Click(object sender, System.EventArgs e)
		{
			Close();
		}
	}
}
