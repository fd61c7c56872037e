using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

namespace DemoRelease.Tests
{
	// The demo window under X: its start, its field rules, and its buttons on Mono.
	public class DemoTests
	{
		// Opens frm_Main and closes every dialog it raises, counting them.
		static frm_Main Open(out Func<int> dialogs)
		{
			int count = 0;
			var closer = new Timer { Interval = 100 };
			closer.Tick += (s, e) =>
			{
				foreach (Form f in Application.OpenForms.Cast<Form>().ToList())
					if (f.Modal) { count++; f.Close(); }
			};
			closer.Start();
			var form = new frm_Main();
			form.Disposed += (s, e) => closer.Dispose();
			form.Show();
			Application.DoEvents();
			dialogs = () => count;
			return form;
		}

		static void Leave(frm_Main form, string handler)
		{
			typeof(frm_Main).GetMethod(handler, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(form, new object[] { form, EventArgs.Empty });
		}

		[Fact]
		public void Opens_WithBalloonOCX1Created()
		{
			Func<int> dialogs;
			using (var form = Open(out dialogs))
			{
				Assert.True(form.Visible);
				Assert.NotNull(Module1.BalloonOCX1);
				Assert.NotNull(Module1.MyFont);
				Assert.EndsWith(System.IO.Path.DirectorySeparatorChar.ToString(), Module1.AppPath);
				// The voice list needs a hidden string, so it is reported and stays empty.
				Assert.Equal(1, dialogs());
				Assert.Empty(form.cboVoice.Items);
			}
		}

		[Fact]
		public void Fields_FallBackAndClamp()
		{
			Func<int> dialogs;
			using (var form = Open(out dialogs))
			{
				form.txtDelay.Text = "0"; Leave(form, "txtDelay_Leave");
				form.txtReshow.Text = "-3"; Leave(form, "txtReshow_Leave");
				form.txtVisible.Text = ""; Leave(form, "txtVisible_Leave");
				Assert.Equal(new[] { "1000", "500", "5000" }, new[] { form.txtDelay.Text, form.txtReshow.Text, form.txtVisible.Text });
				form.txtDelay.Text = "250"; Leave(form, "txtDelay_Leave");
				Assert.Equal("250", form.txtDelay.Text);

				form.txtVisible.Text = "40000";
				Assert.Equal("32767", form.txtVisible.Text);
				form.txtVisible.Text = "0";
				Assert.Equal("1000", form.txtVisible.Text);

				var opacity = new List<string>();
				foreach (var text in new[] { "300", "-1", "100" })
				{
					form.txtOpacity.Text = text;
					opacity.Add(form.txtOpacity.Text);
				}
				Assert.Equal(new[] { "255", "255", "100" }, opacity);
			}
		}

		// What cannot show on Mono (hidden strings, no PDF viewer) is reported in a dialog and the
		// demo goes on; the buttons that need neither raise none.
		[Fact]
		public void Buttons_ReportWhatCannotShow()
		{
			Func<int> dialogs;
			using (var form = Open(out dialogs))
			{
				foreach (var button in new[] { form.Command3, form.Button1, form.Button3, form.Command8, form.Command9 })
				{
					int before = dialogs();
					button.PerformClick();
					Assert.True(dialogs() == before + 1, button.Text);
				}
				int start = dialogs();
				form.Command2.PerformClick();
				form.Button4.PerformClick();
				Assert.Equal(start, dialogs());
				Assert.Empty(Module1.BalloonOCX1.GetTooltips());
			}
		}
	}
}
