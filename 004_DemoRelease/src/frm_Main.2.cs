/*
 * Stores the shared state in Module1 when the main form loads: the CustomTip instance, the startup
 * folder with a trailing separator, and the font. Every later handler and Form1 rely on this Load
 * having run first. It then fills cboVoice from a late-bound COM object; any failure is shown in a
 * message box and leaves the list empty. The buttons create a tooltip on each sample control from
 * the current settings, release every handle that GetTooltips returns, reset the colours and
 * reapply, and list the handles.
 */
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;

namespace DemoRelease
{
	// The rest of frm_Main: loading the form and the buttons that set, clear and list the tooltips.
	internal partial class frm_Main
	{
		private void frm_Main_Load(object sender, System.EventArgs e)
		{
			Module1.BalloonOCX1 = new GardeVel.CustomTip();
			// The trailing separator lets a file name be appended directly.
			Module1.AppPath = System.Windows.Forms.Application.StartupPath + System.IO.Path.DirectorySeparatorChar;
			Module1.MyFont = new Font("Arial", 8);

			// The voices of the speech object that speaks the tooltips (TooltipLib.SpeakText).
			try
			{
				object speaker = Interaction.CreateObject(Codec.StringEncoder.DecodeBase64Unicode("UwBBAFAASQAuAFMAcABWAG8AaQBjAGUA"), "");
				object voices = Interaction.CallByName(speaker, Codec.StringEncoder.DecodeBase64Unicode("RwBlAHQAVgBvAGkAYwBlAHMA"), CallType.Get, "", "");
				// Count is read again through late binding on every pass, and items are fetched by
				// an index that starts at 0.
				for (int i = 0; i < Conversions.ToInteger(Interaction.CallByName(voices, "Count", CallType.Get)); i++)
					cboVoice.Items.Add(Interaction.CallByName(Interaction.CallByName(voices, Codec.StringEncoder.DecodeBase64Unicode("SQB0AGUAbQA="), CallType.Get, i), "GetDescription", CallType.Method));
			}
			catch (Exception ex)
			{
				Interaction.MsgBox(ex.Message, 0, null);
			}
		}

		// Set ToolTips: a tooltip with the chosen style, colours, icon and times on each sample control.
		private void Command3_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			try
			{
				// IIf evaluates both branches, and the icon falls back to balError when neither
				// Info nor Warn is checked. Conversion.Val reads leading digits and gives 0 for
				// non-numeric text, so "250ms" becomes 250 and "abc" becomes 0.
				foreach (Control ctrl in new Control[] { Command1, TextBox1, Combo1, List8, Picture1, HScroll1, VScroll1, Check1, Option1, Label7, LinkLabel1 })
					Module1.BalloonOCX1.CreateTooltip(ctrl, optBalloon.Checked, txtTitle.Text, txtText.Text, picBackColor.BackColor, picForeColor.BackColor, (GardeVel.CustomTip.ToolTipIcon)Interaction.IIf(optInfo.Checked, GardeVel.CustomTip.ToolTipIcon.balInfo, Interaction.IIf(optWarn.Checked, GardeVel.CustomTip.ToolTipIcon.balWarning, GardeVel.CustomTip.ToolTipIcon.balError)), (int)Conversion.Val(txtVisible.Text), (int)Conversion.Val(txtDelay.Text), (int)Conversion.Val(txtReshow.Text));
			}
			catch (Exception ex)
			{
				Interaction.MsgBox(ex.Message, 0, null);
			}
		}

		// Clear ToolTips: every tooltip is released.
		private void Command2_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			try
			{
				// Each handle arrives as an object and is converted to an int before it is
				// released.
				foreach (object handle in Module1.BalloonOCX1.GetTooltips())
					Module1.BalloonOCX1.ReleaseToolTip(Conversions.ToInteger(handle));
			}
			catch (Exception ex)
			{
				Interaction.MsgBox(ex.Message, 0, null);
			}
		}

		private void Command8_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			picBackColor.BackColor = Color.FromArgb(255, 255, 192);
			picForeColor.BackColor = Color.Black;
			// Calling the Set ToolTips handler directly applies the reset colours to every sample
			// control at once.
			Command3_Click(Command3, new System.EventArgs());
		}

		private void Button2_Click(System.Object sender, System.EventArgs e)
		{
			Interaction.MsgBox("Tooltip window handles:" + "\r\n" + string.Join("\r\n", (string[])Module1.BalloonOCX1.GetTooltips()), 0, null);
		}
	}
}
