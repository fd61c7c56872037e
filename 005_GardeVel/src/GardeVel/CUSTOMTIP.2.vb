' Exposes the shared tooltip registry and moves the mouse pointer onto a control. GetTooltips
' copies the 1-based TooltipHandles collection from TooltipLib.SharedState into a 0-based string
' array. Tooltips returns the collection itself. The MoveCursor overloads turn the control's
' client origin into screen coordinates, can add half the control's size and an X or Y offset, and
' then place the pointer there.
Imports System.Windows.Forms

Namespace GardeVel
Partial Public Class CustomTip

	Public Function GetTooltips() As System.Array
		On Error Resume Next

		Dim Ttc As Integer : Dim i As Short
		' The array is sized Count-1, so an empty collection gives an empty array and the loop
		' below never runs; item i of the 1-based collection lands at index i-1.
		Dim Result(0 To TooltipLib.SharedState.TooltipHandles.Count - 1) As String

		Ttc = 1
		For i = Ttc To TooltipLib.SharedState.TooltipHandles.Count
			Result(i - 1) = CStr(TooltipLib.SharedState.TooltipHandles(i))
		Next

		Return Result

	End Function

	Public ReadOnly Property Tooltips() As Object
		Get

			Return TooltipLib.SharedState.TooltipHandles

		End Get
	End Property

	Private Structure Point
		Dim X As Integer
		Dim Y As Integer
	End Structure

	Public Sub MoveCursor(ByVal Control As Control)
		Dim Center As Boolean

		' Center is fixed at False, so this overload always puts the pointer on the control's
		' client top-left corner.
		Center = False

		Dim CursorPos As Point
		Dim rc As Integer

		On Error Resume Next

		' CursorPos starts at (0,0), so ClientToScreen fills it in place with the screen position
		' of the control's client origin.
		rc = ClientToScreen(Control.Handle.ToInt32, CursorPos)

		rc = SetCursorPos(CInt(CursorPos.X + IIf(Center, Control.Width / 2, 0)), CInt(CursorPos.Y + IIf(Center, Control.Height / 2, 0)))

	End Sub

	Public Sub MoveCursor(ByVal Control As Control, ByVal Center As Boolean)

		Dim CursorPos As Point
		Dim rc As Integer

		On Error Resume Next

		rc = ClientToScreen(Control.Handle.ToInt32, CursorPos)

		' Width / 2 is a Double and CInt rounds half to even: origin X 100 with Width 81 gives
		' 140.5, which becomes 140.
		rc = SetCursorPos(CInt(CursorPos.X + IIf(Center, Control.Width / 2, 0)), CInt(CursorPos.Y + IIf(Center, Control.Height / 2, 0)))

	End Sub
	Public Sub MoveCursor(ByVal Control As Control, ByVal Center As Boolean, ByVal X As Integer)

		Dim CursorPos As Point
		Dim rc As Integer

		On Error Resume Next

		rc = ClientToScreen(Control.Handle.ToInt32, CursorPos)

		rc = SetCursorPos(CInt(CursorPos.X + IIf(Center, Control.Width / 2, 0) + X), CInt(CursorPos.Y + IIf(Center, Control.Height / 2, 0)))

	End Sub

	Public Sub MoveCursor(ByVal Control As Control, ByVal Center As Boolean, ByVal X As Integer, ByVal Y As Integer)

		Dim CursorPos As Point
		Dim rc As Integer

		On Error Resume Next

		rc = ClientToScreen(Control.Handle.ToInt32, CursorPos)

		rc = SetCursorPos(CInt(CursorPos.X + IIf(Center, Control.Width / 2, 0) + X), CInt(CursorPos.Y + IIf(Center, Control.Height / 2, 0) + Y))

	End Sub

	Private Enum ToolTipFlags As Integer
		TopMost = &H40
		NoAnimate = &H800000
		Close = 2
		Ellipsis = 1056
		Balloon = &H40C
		Wrap = &H413
		Multiline = &H414
	End Enum

	Private Structure BoundsRect
		Dim Left As Integer 'left
		Dim Top As Integer 'top
		Dim Right As Integer 'right
		Dim Bottom As Integer 'bottom
	End Structure

	Private Structure ToolInfo
		Dim Left As Integer
		Dim Top As Integer
		Dim Right As Integer
		Dim Bottom As Integer
		Dim Bounds As BoundsRect
		Dim Flags As Integer
		Dim Text As String
		Dim Id As Integer
	End Structure


	Public Enum ToolTipIcon As Integer

		balNone
		balInfo
		balWarning
		balError
	End Enum


End Class
End Namespace
