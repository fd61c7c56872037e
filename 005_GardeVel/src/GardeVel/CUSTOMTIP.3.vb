' The rest of class CustomTip: the user32 calls the tooltip code makes, releasing a tooltip, its
' colours, and the on-demand tooltip calls.

Namespace GardeVel
Partial Public Class CustomTip

	' general api declarations for ease of reference
	Private Declare Function GetWindowLongA Lib "user32" Alias "GetWindowLongA" (ByVal p0 As IntPtr, ByVal p1 As Integer) As Integer
	Private Declare Function SetWindowLongA Lib "user32" Alias "SetWindowLongA" (ByVal p0 As IntPtr, ByVal p1 As Integer, ByVal p2 As Integer) As Integer
	Private Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" (ByVal p0 As Integer, ByVal p1 As Integer) As Integer
	Private Declare Function SetWindowLong Lib "user32" Alias "SetWindowLongA" (ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As Integer) As Integer
	Private Declare Function GetClassLong Lib "user32" Alias "GetClassLongA" (ByVal p0 As Integer, ByVal p1 As Integer) As Integer
	Private Declare Function SetClassLong Lib "user32" Alias "SetClassLongA" (ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As Integer) As Integer
	Private Declare Function SendMessageA Lib "user32" Alias "SendMessageA" (ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As Integer, ByVal p3 As String) As Integer
	Private Declare Function SetLayeredWindowAttributes Lib "user32" Alias "SetLayeredWindowAttributes" (ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As Byte, ByVal p3 As Integer) As Integer
	Private Declare Function ClientToScreen Lib "user32" Alias "ClientToScreen" (ByVal p0 As Integer, ByRef p1 As Point) As Integer
	Private Declare Function SetCursorPos Lib "user32" Alias "SetCursorPos" (ByVal p0 As Integer, ByVal p1 As Integer) As Integer
	Private Declare Function DestroyWindow Lib "user32" Alias "DestroyWindow" (ByVal p0 As Integer) As Integer

	' The tooltips made by CreateOnDemandTooltip, keyed by the tooltip handle string. They are not
	' tied to a control's hover, so this keeps them until ShowToolTipCentered shows them.
	Private Shared OnDemandTips As New Collection

	''' <summary>
	''' Releases a tooltip window: its entries are dropped from every list, then the window is
	''' destroyed. True when the window was destroyed.
	''' </summary>
	Public Function ReleaseToolTip(ByVal hWnd As Integer) As Boolean
		' Errors are swallowed here; an entry that is already gone is skipped.
		On Error Resume Next

		' The text is removed by the control handle stored in ControlHandles, so this runs before the
		' ControlHandles entry is removed.
		TooltipLib.SharedState.TooltipHandles.Remove(CStr(TooltipLib.SharedState.ControlHandles(hWnd.ToString)))
		TooltipLib.SharedState.ControlHandles.Remove(hWnd.ToString)
		TooltipLib.SharedState.SpokenTexts.Remove(hWnd.ToString)
		TooltipLib.SharedState.ImagePaths.Remove(hWnd.ToString)
		TooltipLib.SharedState.SoundPaths.Remove(hWnd.ToString)
		TooltipLib.SharedState.BalloonFlags.Remove(hWnd.ToString)
		TooltipLib.SharedState.CloseOnHover.Remove(hWnd.ToString)
		OnDemandTips.Remove(hWnd.ToString)

		' When the window cannot be destroyed this line is skipped and False is returned.
		Return DestroyWindow(hWnd) <> 0

	End Function

	' &H413 sets the tooltip's background colour and &H414 its text colour, as a Win32 colour value.
	Private Sub SetBackColor(ByVal Win As NativeWindow, ByVal TipColor As Object)

		SendMessageA(Win.Handle.ToInt32, &H413, ColorTranslator.ToWin32(TipColor), vbNullString)

	End Sub

	Private Sub SetForeColor(ByVal Win As NativeWindow, ByVal TipColor As Object)

		SendMessageA(Win.Handle.ToInt32, &H414, ColorTranslator.ToWin32(TipColor), vbNullString)

	End Sub

	''' <summary>
	''' CreateOnDemandTooltip: Creates a tooltip for a control that shows only when
	''' ShowToolTipCentered is called, and returns the tooltip's window handle.
	''' </summary>
	''' <param name="Shadow">Adds the drop shadow to the tooltip class.</param>
	''' <param name="Speech">Speaks the title and caption of a tooltip that has no sound.</param>
	''' <param name="Opacity">0 (transparent) to 255 (opaque), for balloons.</param>
	''' <param name="ImagePath">An icon file drawn before the title, or leave it empty.</param>
	''' <param name="SoundPath">A sound file played when the tooltip shows, or leave it empty.</param>
	''' <returns>The tooltip's window handle.</returns>
	Public Function CreateOnDemandTooltip( _
						ByVal Control As Control, _
						ByVal Caption As String, _
						ByVal Balloon As Boolean, _
						ByVal Title As String, _
						ByVal BackColor As Object, _
						ByVal ForeColor As Object, _
						ByVal Icon As ToolTipIcon, _
						ByVal Shadow As Boolean, _
						ByVal Speech As Boolean, _
						ByVal Opacity As Byte, _
						ByVal ToolTipFont As Font, _
						ByVal ImagePath As String, _
						Optional ByVal SoundPath As String = "") As Integer

		Dim Tip As New ToolTip
		' Same steps as CreateTooltip, with the style, sound and image taken from the caller. The
		' reflection read runs before On Error Resume Next, so a failure there throws to the caller.
		Dim Win As System.Windows.Forms.NativeWindow = CType(GetType(System.Windows.Forms.ToolTip).GetField(Codec.StringEncoder.DecodeBase64Unicode("dwBpAG4AZABvAHcA"), System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance).GetValue(Tip), System.Windows.Forms.NativeWindow)
		Dim OldTipHandle As Integer
		Dim TitleTemp As String = SoundPath
		Dim CaptionTemp As String = Nothing

		On Error Resume Next

		If (Icon < 0 Or Icon > 3) Then
			Icon = ToolTipIcon.balNone
		End If

		' Speech is one switch for every tooltip. The caption is kept on the tooltip itself and
		' SetToolTip is not called, so the tip does not show on hover.
		TooltipLib.SharedState.SpeechOn = Speech
		Tip.Tag = Caption

		OldTipHandle = CType(TooltipLib.SharedState.TooltipHandles(Control.Handle.ToString), Integer)

		If Err.Number <> 0 Then
			Err.Clear()
		Else

			TooltipLib.SharedState.TooltipHandles.Remove(Control.Handle.ToString)

			TooltipLib.SharedState.ControlHandles.Remove(OldTipHandle.ToString)
			TooltipLib.SharedState.SpokenTexts.Remove(OldTipHandle.ToString)
			TooltipLib.SharedState.ImagePaths.Remove(OldTipHandle.ToString)
			TooltipLib.SharedState.BalloonFlags.Remove(OldTipHandle.ToString)
			TooltipLib.SharedState.SoundPaths.Remove(OldTipHandle.ToString)
			TooltipLib.SharedState.CloseOnHover.Remove(OldTipHandle.ToString)

			ReleaseToolTip(OldTipHandle)
		End If

		Dim Framing As Integer = (GetWindowLongA(Win.Handle, -16))

		If Balloon Then
			Framing = Framing Xor &H800000
			Framing = Framing Or &H40
		Else
			Framing = Framing Or &H800000
		End If

		Framing = Framing Or 2

		SetWindowLongA(Win.Handle, -16, Framing)

		' Without Shadow the bit is taken out of the class style again.
		SetClassLong(Win.Handle.ToInt32, -26, CType(IIf(Shadow, GetClassLong(Win.Handle.ToInt32, -26) Or &H20000, GetClassLong(Win.Handle.ToInt32, -26) And Not &H20000), Integer))

		If Len(Trim(Title)) = 0 Then
			Title = Codec.StringEncoder.DecodeBase64Unicode("IAA=")
		ElseIf TooltipLib.SharedState.SpeechOn Then
			CaptionTemp = Title & Codec.StringEncoder.DecodeBase64Unicode("LgAgAA==")
		End If

		ImagePath = Trim(ImagePath)

		If Len(ImagePath) Then
			Title = Space(6) & Title
			SendMessageA(Win.Handle.ToInt32, 1056, 0, Title)
			TooltipLib.SharedState.ImagePaths.Add(ImagePath, Win.Handle.ToString)
		Else
			SendMessageA(Win.Handle.ToInt32, 1056, Icon, Title)
		End If

		If BackColor Is Nothing Then
			SetBackColor(Win, SystemColors.Info)
		Else
			SetBackColor(Win, BackColor)
		End If

		If ForeColor Is Nothing Then
			SetForeColor(Win, SystemColors.InfoText)
		Else
			SetForeColor(Win, ForeColor)
		End If

		If Not (ToolTipFont Is Nothing) Then
			SendMessageA(Win.Handle.ToInt32, 48, ToolTipFont.ToHfont.ToInt32, "1")
		End If

		If Balloon Then
			If Not (Opacity = 255) Then
				Call SetWindowLong(Win.Handle.ToInt32, -20, GetWindowLong(Win.Handle.ToInt32, -20) Or &H80000)
				Call SetLayeredWindowAttributes(Win.Handle.ToInt32, 0, Opacity, &H2)
			End If
			TooltipLib.SharedState.BalloonFlags.Add(True, Win.Handle.ToString)
		Else
			TooltipLib.SharedState.BalloonFlags.Add(False, Win.Handle.ToString)
		End If

		TooltipLib.SharedState.TooltipHandles.Add(Win.Handle.ToInt32, Control.Handle.ToString)
		TooltipLib.SharedState.ControlHandles.Add(Control.Handle.ToInt32, Win.Handle.ToString)

		If TooltipLib.SharedState.SpeechOn Then
			CaptionTemp = CaptionTemp & Replace(Caption, Codec.StringEncoder.DecodeBase64Unicode("DQAKAA=="), Codec.StringEncoder.DecodeBase64Unicode("IAA="))
			TooltipLib.SharedState.SpokenTexts.Add(CaptionTemp, Win.Handle.ToString)
		End If

		TitleTemp = Trim(TitleTemp)

		' The sound file goes where TooltipWindow plays it when the tip shows.
		If Len(TitleTemp) Then TooltipLib.SharedState.SoundPaths.Add(TitleTemp, Win.Handle.ToString)
		TooltipLib.SharedState.CloseOnHover.Add(False, Win.Handle.ToString)
		OnDemandTips.Add(Tip, Win.Handle.ToString)

		If Len(TooltipLib.SharedState.SoundFile) Or TooltipLib.SharedState.SpeechOn Or Len(ImagePath) Or Len(TitleTemp) Then
			Dim Elements As New WindowHooks.TooltipWindow(Win.Handle)
		End If

		Return Win.Handle.ToInt32

	End Function

	''' <summary>
	''' Shows the control's on-demand tooltip at the control's centre. Modal 1 keeps it up; Modal 0
	''' (non-modal) closes it once the pointer moves over it. True when it was shown.
	''' </summary>
	Public Function ShowToolTipCentered(ByVal Control As Control, ByVal Modal As Integer) As Boolean

		Dim TipHandle As String
		Dim Tip As ToolTip

		On Error Resume Next

		' The control's tooltip handle, as CreateOnDemandTooltip recorded it. Without one there is
		' nothing to show.
		TipHandle = CStr(TooltipLib.SharedState.TooltipHandles(Control.Handle.ToString))
		If Err.Number <> 0 Then Return False

		' A True entry makes TooltipWindow tear the tip down on &H84, when the pointer is over it.
		TooltipLib.SharedState.CloseOnHover.Remove(TipHandle)
		TooltipLib.SharedState.CloseOnHover.Add(Modal = 0, TipHandle)

		Tip = CType(OnDemandTips(TipHandle), ToolTip)
		Tip.Show(CStr(Tip.Tag), Control, Control.Width \ 2, Control.Height \ 2)

		Return Err.Number = 0

	End Function

	''' <summary>
	''' The voice index used when a tooltip's text is spoken.
	''' </summary>
	Public Property Voice() As Integer
		Get

			Return TooltipLib.SharedState.VoiceIndex

		End Get
		Set(ByVal Value As Integer)

			TooltipLib.SharedState.VoiceIndex = Value

		End Set
	End Property

End Class
End Namespace
