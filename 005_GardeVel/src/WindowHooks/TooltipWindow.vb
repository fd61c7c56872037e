' Subclasses an existing tooltip window so its messages pass through a custom WndProc before
' default handling. For tooltips flagged in CloseOnHover, a hit-test message removes every
' SharedState entry for that handle and destroys the window. For other tooltips, a timer message
' draws the tooltip's image once per showing. A background-erase message plays the configured
' sounds or speech once, and message 1031 clears both flags so the next showing repeats them.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Namespace WindowHooks
Partial Friend Class TooltipWindow
	Inherits NativeWindow

	<DllImport("user32", CharSet:=CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)> _
	Private Shared Function DestroyWindow(ByVal p0 As Integer) As Integer
	End Function

	<DllImport("user32", CharSet:=CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)> _
	Private Shared Function ClientToScreen(ByVal p0 As Integer, ByRef p1 As ScreenPoint) As Integer
	End Function

	Private hooked As Boolean = True

	Public Property IsHooked() As Boolean
		Get

			Return Me.hooked

		End Get
		Set(ByVal Value As Boolean)

			Me.hooked = Value

		End Set
	End Property

	''' <summary>
	''' AssignHandle attaches this object to the given window, so later messages to that window
	''' reach WndProc.
	''' </summary>
	Public Sub New(ByVal handle As IntPtr)

		' subclass for taditional tooltip window
		' (some user32.dll, comctl32.dll interactions)

		Me.AssignHandle(handle)
	End Sub

	Protected Overrides Sub WndProc(ByRef m As Message)
		On Error Resume Next

		' Every SharedState lookup here uses the tooltip's own handle, as a string, as its key.
		If CBool(TooltipLib.SharedState.CloseOnHover(m.HWnd.ToString)) Then
			If m.Msg = &H84 Then
				If CBool(TooltipLib.SharedState.CloseOnHover(m.HWnd.ToString)) Then
					' The text is removed by the key stored in ControlHandles, so this must run
					' before the ControlHandles entry is removed.
					TooltipLib.SharedState.TooltipHandles.Remove(CStr(TooltipLib.SharedState.ControlHandles(m.HWnd.ToString)))
					TooltipLib.SharedState.ControlHandles.Remove(m.HWnd.ToString)
					TooltipLib.SharedState.SpokenTexts.Remove(m.HWnd.ToString)
					TooltipLib.SharedState.ImagePaths.Remove(m.HWnd.ToString)
					TooltipLib.SharedState.SoundPaths.Remove(m.HWnd.ToString)
					TooltipLib.SharedState.BalloonFlags.Remove(m.HWnd.ToString)
					TooltipLib.SharedState.CloseOnHover.Remove(m.HWnd.ToString)
					' Exit Sub skips MyBase.WndProc, so the hit-test message is not passed on for
					' a window that has just been destroyed.
					Call DestroyWindow(m.HWnd.ToInt32)
					Exit Sub
				End If
			End If
		Else
			If m.Msg = &H113 Then ' WM_TIMER
				If TooltipLib.SharedState.ImageDrawn = False Then
					Dim sIcon As String : Dim Icon As Integer : Dim ix As ScreenPoint : Dim pointTT As WindowRect : Dim hd As Integer : Dim sx As Integer : Dim sy As Integer : Dim space As Integer
					sIcon = TooltipLib.SharedState.ImagePaths(m.HWnd.ToString)
					If Len(sIcon) Then
						' Loads the file as a 16 by 16 image; a zero result means the load failed
						' and nothing is drawn.
						Icon = TooltipLib.SharedState.LoadImageA(0, sIcon, TooltipLib.SharedState.SoundAsync, TooltipLib.SharedState.IconSize, TooltipLib.SharedState.IconSize, &H10)
						If (Icon) Then
							If (TooltipLib.SharedState.BalloonFlags(m.HWnd.ToString)) Then
								Call GetWindowRect(m.HWnd.ToInt32, pointTT)
								ix.X = pointTT.Left : ix.Y = pointTT.Top
								hd = ClientToScreen(m.HWnd.ToInt32, ix)
								sx = ix.X : sy = ix.Y
								Call GetWindowRect(TooltipLib.SharedState.ControlHandles(m.HWnd.ToString), pointTT)
								ix.X = pointTT.Left : ix.Y = pointTT.Top
								hd = ClientToScreen(TooltipLib.SharedState.ControlHandles(m.HWnd.ToString), ix)
								Dim ix2Height As Integer
								Dim iyHeight As Integer
								ix2Height = ix.X : iyHeight = ix.Y
								' When the tooltip's computed top is below the control's, the icon
								' is pushed 20 pixels down. For example, sy 300 and iyHeight 250
								' give space 20 and a draw at y 30; otherwise y stays 10.
								If (sy > iyHeight) Then
									space = 20 'default
								End If
							End If
							' draw icon; the window's device context and the loaded icon are given back after it
							Dim hdc As Integer = TooltipLib.SharedState.GetDC(m.HWnd.ToInt32)
							hd = TooltipLib.SharedState.DrawIconEx(hdc, 10, 10 + space, Icon, 0, 0, 0, 0, TooltipLib.SharedState.SoundSync Or TooltipLib.SharedState.SoundLoop)
							Call TooltipLib.SharedState.ReleaseDC(m.HWnd.ToInt32, hdc)
							Call TooltipLib.SharedState.DestroyIcon(Icon)
						End If
					End If
					' Set even when no image was found, so later timer messages in the same
					' showing do not retry the load.
					TooltipLib.SharedState.ImageDrawn = True
				End If
			End If

			' sound...
			Dim sSound As String

			sSound = TooltipLib.SharedState.SoundPaths(m.HWnd.ToString)
			If Len(TooltipLib.SharedState.SoundFile) Or TooltipLib.SharedState.SpeechOn Or Len(sSound) Then
				' Sounds run only on the first erase message while PopupShown is False, so
				' repeated repaints stay silent until message 1031 resets the flag.
				If m.Msg = &H14 Then
					If TooltipLib.SharedState.PopupShown = False Then
						If Len(sSound) Then
							If Len(TooltipLib.SharedState.SoundFile) Then
								' SoundFile plays first with mode 0, then the SoundPaths entry
								' with mode 1.
								Call TooltipLib.SharedState.PlayFile(TooltipLib.SharedState.SoundFile, 0)
							End If
							Call TooltipLib.SharedState.PlayFile(sSound, 1)
						Else
							If Len(TooltipLib.SharedState.SoundFile) Then
								Call TooltipLib.SharedState.PlayFile(TooltipLib.SharedState.SoundFile, 1)
							End If
							' Speech only runs when this tooltip has no SoundPaths entry.
							If TooltipLib.SharedState.SpeechOn Then
								' Speaks this handle's SpokenTexts entry using VoiceIndex as the voice
								' index.
								Call TooltipLib.SharedState.SpeakText(TooltipLib.SharedState.SpokenTexts(m.HWnd.ToString), TooltipLib.SharedState.VoiceIndex)
							End If
						End If
						TooltipLib.SharedState.PopupShown = True
					End If
				ElseIf m.Msg = 1031 Then
					TooltipLib.SharedState.PopupShown = False : TooltipLib.SharedState.ImageDrawn = False
				End If
			End If
		End If
		MyBase.WndProc(m)

	End Sub

	Private Structure ScreenPoint
		Dim X As Integer
		Dim Y As Integer
	End Structure

	Private Structure WindowRect
		Dim Left As Integer
		Dim Top As Integer
		Dim Right As Integer
		Dim Bottom As Integer
	End Structure

End Class

End Namespace
