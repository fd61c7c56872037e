' Holds process-wide tooltip state and the sound and speech helpers used when a tooltip appears.
' TooltipWindow fills and reads the keyed collections, using each tooltip window's handle as the
' key. PopupShown and ImageDrawn are single flags shared by all tooltips. TooltipWindow's window
' procedure calls PlayFile and SpeakText when a tooltip is first painted.
Option Strict On

Imports System.Runtime.InteropServices

Namespace TooltipLib
	Module SharedState

	Public SoundFile As String
	Public SpeechOn As Boolean
	Public VoiceIndex As Integer


		''' <summary>
		''' TooltipHandles is keyed by the value stored in ControlHandles for a tooltip, not by the
		''' tooltip handle, and GetTooltips reads it in order.
		''' </summary>
		Public TooltipHandles As New Collection
		Public SpokenTexts As New Collection
		Public ImagePaths As New Collection
		Public ControlHandles As New Collection
		Public SoundPaths As New Collection
		Public BalloonFlags As New Collection
		Public CloseOnHover As New Collection

		Public PopupShown As Boolean
		Public ImageDrawn As Boolean

		Public Const TipMargin As Integer = 15
		Public Const BalloonWidth As Integer = 24
		Public Const BalloonHeight As Integer = 28

		''' <summary>
		''' These constants are also used elsewhere as plain numbers: TooltipWindow passes
		''' SoundAsync and IconSize to LoadImageA, and SoundSync Or SoundLoop (3) to DrawIconEx.
		''' </summary>
		Public Const LoadFromFile As Integer = &H1
		Public Const IconSize As Integer = &H10
		Public Const SoundAsync As Integer = &H1
		Public Const SoundLoop As Integer = &H2
		Public Const SoundSync As Integer = &H3
		Private speaker As Object
		Private voices As Object

		' general api declarations for ease of reference
		Public Declare Function LoadImageA Lib "user32" Alias "LoadImageA" (ByVal p0 As Integer, ByVal p1 As String, ByVal p2 As Integer, ByVal p3 As Integer, ByVal p4 As Integer, ByVal p5 As Integer) As Integer
		Public Declare Function DrawIconEx Lib "user32" Alias "DrawIconEx" (ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As Integer, ByVal p3 As Integer, ByVal p4 As Integer, ByVal p5 As Integer, ByVal p6 As Integer, ByVal p7 As Integer, ByVal p8 As Integer) As Integer
		Public Declare Function GetDC Lib "user32" Alias "GetDC" (ByVal p0 As Integer) As Integer
		Public Declare Function ReleaseDC Lib "user32" Alias "ReleaseDC" (ByVal p0 As Integer, ByVal p1 As Integer) As Integer
		Public Declare Function DestroyIcon Lib "user32" Alias "DestroyIcon" (ByVal p0 As Integer) As Integer
		Private Declare Function sndPlaySound Lib "winmm.dll" Alias "sndPlaySoundA" (ByVal p0 As String, ByVal p1 As Integer) As Integer


		Private Structure ScreenRect
			Dim Left As Integer
			Dim Top As Integer
			Dim Right As Integer
			Dim Bottom As Integer
		End Structure

		' play sound
		Public Function PlayFile(ByVal fileName As String, Optional ByVal mode As Integer = 0) As Boolean
			On Error Resume Next

			' A blank or whitespace-only name returns False without calling sndPlaySound, and so
			' does a name that Dir cannot find.
			If Trim(fileName) = vbNullString Then
				PlayFile = False
				Exit Function
			End If

			If Dir(fileName) = vbNullString Then
				PlayFile = False
				Exit Function
			End If

			' Only mode 1 selects SoundSync; 0 and every other value fall back to SoundLoop.
			If mode = 0 Then
				mode = SoundLoop
			ElseIf mode = 1 Then
				mode = SoundSync
			Else
				mode = SoundLoop
			End If

			PlayFile = sndPlaySound(fileName, mode) <> 0

		End Function

		Public Sub SpeakText(ByVal text As String, ByVal index As Integer)

			On Error Resume Next

			' The object is created by late binding on each call and replaces the previous one; if
			' creation fails, nothing is spoken.
			speaker = CreateObject(Codec.StringEncoder.DecodeBase64Unicode("UwBBAFAASQAuAFMAcABWAG8AaQBjAGUA")) ' sets up sound object

			If Err.Number <> 0 Then Exit Sub

			voices = CallByName(speaker, Codec.StringEncoder.DecodeBase64Unicode("RwBlAHQAVgBvAGkAYwBlAHMA"), CallType.Get, "", "")

			' Assigns the entry at position index of the fetched collection as a property of the
			' object, then calls its method with the text and 1.
			CallByName(speaker, Codec.StringEncoder.DecodeBase64Unicode("VgBvAGkAYwBlAA=="), CallType.Let, CallByName(voices, Codec.StringEncoder.DecodeBase64Unicode("SQB0AGUAbQA="), CallType.Get, index))
			CallByName(speaker, Codec.StringEncoder.DecodeBase64Unicode("UwBwAGUAYQBrAA=="), CallType.Method, text, 1) ' speaks

		End Sub

	End Module
End Namespace
