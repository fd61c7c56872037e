/*
 * Holds program-wide static state shared across the program: a tip control, a path string and a
 * font.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Windows.Forms;
using System.Drawing;
using System.Runtime.CompilerServices;

namespace DemoRelease
{
	/// <summary>
	/// StandardModule lets Visual Basic code use these members without the class name.
	/// </summary>
	[StandardModule]
	sealed class Module1
	{
		public static GardeVel.CustomTip BalloonOCX1;
		public static string AppPath;
		public static Font MyFont;

	}

}
