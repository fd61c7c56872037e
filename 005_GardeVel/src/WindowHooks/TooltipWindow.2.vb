Imports System.Runtime.InteropServices

Namespace WindowHooks
Partial Friend Class TooltipWindow

	' The window's rectangle in screen co-ordinates, used to place the tooltip's icon.
	<DllImport("user32", CharSet:=CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)> _
	Private Shared Function GetWindowRect(ByVal p0 As Integer, ByRef p1 As WindowRect) As Integer
	End Function

End Class

End Namespace
