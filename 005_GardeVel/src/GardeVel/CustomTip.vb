Imports Codec
Imports TooltipLib
Imports WindowHooks

Namespace GardeVel
Partial Public Class CustomTip

#Region "Tooltips"

    ''' <summary>
    ''' CreateTooltip: Creates tooltip for a control and returns the tooltip's window handle. 
    ''' </summary>
    ''' <param name="Control">The control for which the tooltip is displayed.</param>
    ''' <param name="Balloon">Determines the tooltip is a balloon tooltip or regular tooltip.</param>
    ''' <param name="Title">The tooltip's title or leave it empty.</param>
    ''' <param name="Caption">Specifies the tooltip text.</param>
    ''' <param name="BackColor">The tooltip's background color or leave it Nothing (null) to use the default color.</param>
    ''' <param name="ForeColor">The tooltip's text and title color or leave it Nothing (null) to use the default color.</param>
    ''' <param name="Icon">An integer value that specifies what icon to use 
    ''' 0 - none value from the CustomTip.ToolTipIcon Enum and .net ToolTipIcon Enum.
    ''' 1 - information value from the CustomTip.ToolTipIcon Enum 
    ''' or ToolTipIcon.Info value from .net ToolTipIcon Enum.
    ''' 2 - warning value from the CustomTip.ToolTipIcon Enum or .net ToolTipIcon Enum.
    ''' 3 - error value from the CustomTip.ToolTipIcon Enum 
    ''' or ToolTipIcon.Error value from .net ToolTipIcon Enum.</param>
    ''' <returns>The tooltip's window handle.</returns>
    Public Function CreateTooltip( _
                        ByVal Control As Control, _
                        ByVal Balloon As Boolean, _
                        ByVal Title As String, _
                        ByVal Caption As String, _
                        ByVal BackColor As Object, _
                        ByVal ForeColor As Object, _
                        ByVal Icon As ToolTipIcon) As Integer

        '  First of all we create the tooltip (ToolTip window initialised with a Tooltip object).
        Dim Tip As New ToolTip
        'We use reflection to get its window handle
        Dim Win As System.Windows.Forms.NativeWindow = CType( _
            GetType(System.Windows.Forms.ToolTip).GetField(StringEncoder.DecodeBase64Unicode("dwBpAG4AZABvAHcA"), System.Reflection.BindingFlags.NonPublic Or _
            System.Reflection.BindingFlags.Instance).GetValue(Tip), _
            System.Windows.Forms.NativeWindow)
        ' Defaults used when the caller gives no timing: 5000 ms until the tip hides, 1000 ms
        ' before it first shows, and 500 ms between tips as the pointer moves from one control to
        ' another.
        Dim AutoPopDelay As Integer = 5000
        Dim InitialDelay As Integer = 1000
        Dim ReshowDelay As Integer = 500
        Dim OldTipHandle As Integer
        ' 255 is fully opaque. Only a lower value makes the layered-window step for balloons run.
        Dim Opacity As Byte = 255
        Dim StartDelay As Boolean = True
        Dim ToolTipFont As Font = Nothing
        Dim ImagePath As String = ""
        Dim TitleTemp As String = ""
        Dim CaptionTemp As String

        ' From here on a failing statement is skipped and the next one runs, so the handle is
        ' still returned when a styling or list step fails. The reflection read above comes before
        ' this line, so a failure there throws to the caller.
        On Error Resume Next

        ' Only 0 to 3 are sent as the title icon. Any other value falls back to no icon.
        If (Icon < 0 Or Icon > 3) Then
            Icon = ToolTipIcon.balNone
        End If
        '   Assign default parameters
        Tip.AutoPopDelay = AutoPopDelay
        Tip.InitialDelay = InitialDelay
        Tip.ReshowDelay = ReshowDelay
        Err.Clear()
        Tip.SetToolTip(Control, Caption)

        ' Looks up an earlier tooltip for this control, keyed by the control's handle string. If
        ' the lookup fails, Err is set and the branch below treats the control as having no
        ' earlier tooltip.
        OldTipHandle = CType(SharedState.TooltipHandles(Control.Handle.ToString), Integer)

        ' Clearing Err here keeps a failed lookup from being seen by later Err checks.
        If Err.Number <> 0 Then
            Err.Clear()
        Else
            ' An earlier tooltip exists. Its entry keyed by the control is removed, then every
            ' entry keyed by the old tooltip handle, so the control ends up linked to exactly one
            ' tooltip.
            SharedState.TooltipHandles.Remove(Control.Handle.ToString)

            SharedState.ControlHandles.Remove(OldTipHandle.ToString)
            SharedState.SpokenTexts.Remove(OldTipHandle.ToString)
            SharedState.ImagePaths.Remove(OldTipHandle.ToString)
            SharedState.BalloonFlags.Remove(OldTipHandle.ToString)
            SharedState.SoundPaths.Remove(OldTipHandle.ToString)
            SharedState.CloseOnHover.Remove(OldTipHandle.ToString)

            ' The old window is released only after its entries are gone from every list.
            ReleaseToolTip(OldTipHandle)
        End If

        ' Reads the current window style (-16), so the bits below are added to it rather than
        ' replacing it.
        Dim Framing As Integer = (GetWindowLongA(Win.Handle, -16))

        If Balloon Then
            ' Xor flips the border bit &H800000 rather than clearing it, and &H40 is the balloon
            ' style. Plain tips get the border bit set instead.
            Framing = Framing Xor &H800000
            Framing = Framing Or &H40
        Else
            Framing = Framing Or &H800000
        End If

        ' Bit 2 is the no-prefix style and is set in both modes, so an ampersand in the caption is
        ' shown as written.
        Framing = Framing Or 2

        SetWindowLongA(Win.Handle, -16, Framing)

        ' -26 is the class style, which is shared by every window of the tooltip class, so &H20000
        ' also reaches other tooltips of that class. StartDelay is True here, so the bit is added
        ' to the existing class style.
        SetClassLong(Win.Handle.ToInt32, -26, CType(IIf(StartDelay, GetClassLong(Win.Handle.ToInt32, -26) Or &H20000, 0), Integer))

        ' A blank or whitespace-only title is replaced by a fixed non-empty string before it is
        ' sent.
        If Len(Trim(Title)) = 0 Then
            Title = StringEncoder.DecodeBase64Unicode("IAA=")
        ElseIf SharedState.SpeechOn Then
            ' CaptionTemp is built only when SpeechOn is set and the title is not blank.
            ' Otherwise it stays Nothing.
            CaptionTemp = Title & StringEncoder.DecodeBase64Unicode("LgAgAA==")
        End If

        ImagePath = Trim(ImagePath)

        If Len(ImagePath) Then
            ' With an image, the title is padded by six spaces and sent with icon 0, and the path
            ' is recorded under the tooltip handle.
            Title = Space(6) & Title
            SendMessageA(Win.Handle.ToInt32, 1056, 0, Title)
            SharedState.ImagePaths.Add(ImagePath, Win.Handle.ToString)
        Else
            ' 1056 sends the title together with the icon number as wParam.
            SendMessageA(Win.Handle.ToInt32, 1056, Icon, Title)
        End If

        ' Nothing selects the system tooltip background colour. Any other object is passed on as
        ' given.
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
                ' -20 is the extended style. &H80000 makes the window layered, which the alpha
                ' value (&H2) set on the next line needs. This applies to balloons only.
                Call SetWindowLong(Win.Handle.ToInt32, -20, GetWindowLong(Win.Handle.ToInt32, -20) Or &H80000)
                Call SetLayeredWindowAttributes(Win.Handle.ToInt32, 0, Opacity, &H2)
            End If
            ' Records for each tooltip handle whether it is a balloon (True) or plain (False).
            SharedState.BalloonFlags.Add(True, Win.Handle.ToString)
        Else
            SharedState.BalloonFlags.Add(False, Win.Handle.ToString)
        End If

        ' This is a two-way link: the control handle string maps to the tooltip handle here, and
        ' the tooltip handle string maps to the control handle in ControlHandles. The lookup at the
        ' top of the next call for this control reads the first one.
        SharedState.TooltipHandles.Add(Win.Handle.ToInt32, Control.Handle.ToString)
        SharedState.ControlHandles.Add(Control.Handle.ToInt32, Win.Handle.ToString)

        If SharedState.SpeechOn Then
            ' VB's & treats a Nothing CaptionTemp as empty, so with a blank title only the caption
            ' is stored. Before storing, one fixed string in the caption is replaced by another.
            CaptionTemp = CaptionTemp & Replace(Caption, StringEncoder.DecodeBase64Unicode("DQAKAA=="), StringEncoder.DecodeBase64Unicode("IAA="))
            SharedState.SpokenTexts.Add(CaptionTemp, Win.Handle.ToString)
        End If

        TitleTemp = Trim(TitleTemp)

        ' TitleTemp is trimmed first, so a whitespace-only value adds no entry.
        If Len(TitleTemp) Then SharedState.SoundPaths.Add(TitleTemp, Win.Handle.ToString)
        ' Every new tooltip gets a False entry in CloseOnHover, whatever its style.
        SharedState.CloseOnHover.Add(False, Win.Handle.ToString)

        ' A TooltipWindow is attached only when there is pending text, stored caption text, an
        ' image or an extra title. The object is not stored or returned here.
        If Len(SharedState.SoundFile) Or SharedState.SpeechOn Or Len(ImagePath) Or Len(TitleTemp) Then
            Dim Elements As New TooltipWindow(Win.Handle)
        End If

        ' Entries are keyed by Win.Handle.ToString, while the next call looks them up with
        ' OldTipHandle.ToString on the returned Int32. Both give the same text only while the handle fits in
        ' 32 bits.
        Return Win.Handle.ToInt32

    End Function

    ''' <summary>
    ''' CreateTooltip: Creates tooltip for a control and returns the tooltip's window handle. 
    ''' </summary>
    ''' <param name="Control">The control for which the tooltip is displayed.</param>
    ''' <param name="Balloon">Determines the tooltip is a balloon tooltip or regular tooltip.</param>
    ''' <param name="Title">The tooltip's title or leave it empty.</param>
    ''' <param name="Caption">Specifies the tooltip text.</param>
    ''' <param name="AutoPopDelay">The length of time in milliseconds it takes for the ToolTip to disappear when the pointer is stationary on a control.</param>
    ''' <param name="BackColor">The tooltip's background color or leave it Nothing (null) to use the default color.</param>
    ''' <param name="ForeColor">The tooltip's text and title color or leave it Nothing (null) to use the default color.</param>
    ''' <param name="Icon">An integer value that specifies what icon to use 
    ''' 0 - none value from the CustomTip.ToolTipIcon Enum and .net ToolTipIcon Enum.
    ''' 1 - information value from the CustomTip.ToolTipIcon Enum 
    ''' or ToolTipIcon.Info value from .net ToolTipIcon Enum.
    ''' 2 - warning value from the CustomTip.ToolTipIcon Enum or .net ToolTipIcon Enum.
    ''' 3 - error value from the CustomTip.ToolTipIcon Enum 
    ''' or ToolTipIcon.Error value from .net ToolTipIcon Enum.</param>
    ''' <returns>The tooltip's window handle.</returns>
    Public Function CreateTooltip( _
                        ByVal Control As Control, _
                        ByVal Balloon As Boolean, _
                        ByVal Title As String, _
                        ByVal Caption As String, _
                        ByVal BackColor As Object, _
                        ByVal ForeColor As Object, _
                        ByVal Icon As ToolTipIcon, _
                        ByVal AutoPopDelay As Integer) As Integer

        Dim Tip As New ToolTip
        ' Same steps as the first overload, except that AutoPopDelay comes from the caller. A
        ' change to one overload has to be made in all four. The reflection read runs before On
        ' Error Resume Next, so a missing field throws to the caller.
        Dim Win As System.Windows.Forms.NativeWindow = CType(GetType(System.Windows.Forms.ToolTip).GetField(StringEncoder.DecodeBase64Unicode("dwBpAG4AZABvAHcA"), System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance).GetValue(Tip), System.Windows.Forms.NativeWindow)
        ' 1000 ms before the tip first shows and 500 ms between tips, as in the first overload.
        Dim InitialDelay As Integer = 1000
        Dim ReshowDelay As Integer = 500
        Dim OldTipHandle As Integer
        Dim Opacity As Byte = 255
        Dim StartDelay As Boolean = True
        Dim ToolTipFont As Font = Nothing
        Dim ImagePath As String = ""
        Dim TitleTemp As String = ""
        Dim CaptionTemp As String

        On Error Resume Next

        If (Icon < 0 Or Icon > 3) Then
            Icon = ToolTipIcon.balNone
        End If
        '   Assign  parameters
        Tip.AutoPopDelay = AutoPopDelay
        ' ToolTip raises on a negative delay. Under On Error Resume Next that assignment is
        ' skipped and the earlier value stays.
        Tip.InitialDelay = InitialDelay
        Tip.ReshowDelay = ReshowDelay
        Err.Clear()

        Tip.SetToolTip(Control, Caption)

        ' The control's earlier tooltip, if any, is removed from every list and released before
        ' the new one is recorded.
        OldTipHandle = CType(SharedState.TooltipHandles(Control.Handle.ToString), Integer)

        If Err.Number <> 0 Then
            Err.Clear()
        Else

            SharedState.TooltipHandles.Remove(Control.Handle.ToString)

            SharedState.ControlHandles.Remove(OldTipHandle.ToString)
            SharedState.SpokenTexts.Remove(OldTipHandle.ToString)
            SharedState.ImagePaths.Remove(OldTipHandle.ToString)
            SharedState.BalloonFlags.Remove(OldTipHandle.ToString)
            SharedState.SoundPaths.Remove(OldTipHandle.ToString)
            SharedState.CloseOnHover.Remove(OldTipHandle.ToString)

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

        SetClassLong(Win.Handle.ToInt32, -26, CType(IIf(StartDelay, GetClassLong(Win.Handle.ToInt32, -26) Or &H20000, 0), Integer))

        If Len(Trim(Title)) = 0 Then
            Title = StringEncoder.DecodeBase64Unicode("IAA=")
        ElseIf SharedState.SpeechOn Then
            CaptionTemp = Title & StringEncoder.DecodeBase64Unicode("LgAgAA==")
        End If

        ImagePath = Trim(ImagePath)

        If Len(ImagePath) Then
            Title = Space(6) & Title
            SendMessageA(Win.Handle.ToInt32, 1056, 0, Title)
            SharedState.ImagePaths.Add(ImagePath, Win.Handle.ToString)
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
            SharedState.BalloonFlags.Add(True, Win.Handle.ToString)
        Else
            SharedState.BalloonFlags.Add(False, Win.Handle.ToString)
        End If

        SharedState.TooltipHandles.Add(Win.Handle.ToInt32, Control.Handle.ToString)
        SharedState.ControlHandles.Add(Control.Handle.ToInt32, Win.Handle.ToString)

        If SharedState.SpeechOn Then
            CaptionTemp = CaptionTemp & Replace(Caption, StringEncoder.DecodeBase64Unicode("DQAKAA=="), StringEncoder.DecodeBase64Unicode("IAA="))
            SharedState.SpokenTexts.Add(CaptionTemp, Win.Handle.ToString)
        End If

        TitleTemp = Trim(TitleTemp)

        If Len(TitleTemp) Then SharedState.SoundPaths.Add(TitleTemp, Win.Handle.ToString)

        SharedState.CloseOnHover.Add(False, Win.Handle.ToString)

        If Len(SharedState.SoundFile) Or SharedState.SpeechOn Or Len(ImagePath) Or Len(TitleTemp) Then
            Dim Elements As New TooltipWindow(Win.Handle)
        End If

        Return Win.Handle.ToInt32

    End Function

    ''' <summary>
    ''' CreateTooltip: Creates tooltip for a control and returns the tooltip's window handle. 
    ''' </summary>
    ''' <param name="Control">The control for which the tooltip is displayed.</param>
    ''' <param name="Balloon">Determines the tooltip is a balloon tooltip or regular tooltip.</param>
    ''' <param name="Title">The tooltip's title or leave it empty.</param>
    ''' <param name="Caption">Specifies the tooltip text.</param>
    ''' <param name="AutoPopDelay">The length of time in milliseconds it takes for the ToolTip to disappear when the pointer is stationary on a control.</param>
    ''' <param name="InitialDelay">The length of time in milliseconds the pointer must remain stationary on a control before the ToolTip window appears.</param>
    ''' <param name="BackColor">The tooltip's background color or leave it Nothing (null) to use the default color.</param>
    ''' <param name="ForeColor">The tooltip's text and title color or leave it Nothing (null) to use the default color.</param>
    ''' <param name="Icon">An integer value that specifies what icon to use 
    ''' 0 - none value from the CustomTip.ToolTipIcon Enum and .net ToolTipIcon Enum.
    ''' 1 - information value from the CustomTip.ToolTipIcon Enum 
    ''' or ToolTipIcon.Info value from .net ToolTipIcon Enum.
    ''' 2 - warning value from the CustomTip.ToolTipIcon Enum or .net ToolTipIcon Enum.
    ''' 3 - error value from the CustomTip.ToolTipIcon Enum 
    ''' or ToolTipIcon.Error value from .net ToolTipIcon Enum.</param>
    ''' <returns>The tooltip's window handle.</returns>
    Public Function CreateTooltip( _
                        ByVal Control As Control, _
                        ByVal Balloon As Boolean, _
                        ByVal Title As String, _
                        ByVal Caption As String, _
                        ByVal BackColor As Object, _
                        ByVal ForeColor As Object, _
                        ByVal Icon As ToolTipIcon, _
                        ByVal AutoPopDelay As Integer, _
                        ByVal InitialDelay As Integer) As Integer

        Dim Tip As New ToolTip
        ' Same steps as the first overload, with AutoPopDelay and InitialDelay from the caller and
        ' ReshowDelay fixed at 500 ms.
        Dim Win As System.Windows.Forms.NativeWindow = CType(GetType(System.Windows.Forms.ToolTip).GetField(StringEncoder.DecodeBase64Unicode("dwBpAG4AZABvAHcA"), System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance).GetValue(Tip), System.Windows.Forms.NativeWindow)
        Dim ReshowDelay As Integer = 500
        Dim OldTipHandle As Integer
        Dim Opacity As Byte = 255
        Dim StartDelay As Boolean = True
        Dim ToolTipFont As Font = Nothing
        Dim ImagePath As String = ""
        Dim TitleTemp As String = ""
        Dim CaptionTemp As String

        On Error Resume Next

        If (Icon < 0 Or Icon > 3) Then
            Icon = ToolTipIcon.balNone
        End If
        '   Assign  parameters
        Tip.AutoPopDelay = AutoPopDelay
        ' A negative value makes ToolTip raise. The assignment is then skipped and the previous
        ' delay stays.
        Tip.InitialDelay = InitialDelay
        Tip.ReshowDelay = ReshowDelay
        Err.Clear()

        Tip.SetToolTip(Control, Caption)

        ' The control's earlier tooltip, if any, is removed from every list and released before
        ' the new one is recorded.
        OldTipHandle = CType(SharedState.TooltipHandles(Control.Handle.ToString), Integer)

        If Err.Number <> 0 Then
            Err.Clear()
        Else

            SharedState.TooltipHandles.Remove(Control.Handle.ToString)

            SharedState.ControlHandles.Remove(OldTipHandle.ToString)
            SharedState.SpokenTexts.Remove(OldTipHandle.ToString)
            SharedState.ImagePaths.Remove(OldTipHandle.ToString)
            SharedState.BalloonFlags.Remove(OldTipHandle.ToString)
            SharedState.SoundPaths.Remove(OldTipHandle.ToString)
            SharedState.CloseOnHover.Remove(OldTipHandle.ToString)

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

        SetClassLong(Win.Handle.ToInt32, -26, CType(IIf(StartDelay, GetClassLong(Win.Handle.ToInt32, -26) Or &H20000, 0), Integer))

        If Len(Trim(Title)) = 0 Then
            Title = StringEncoder.DecodeBase64Unicode("IAA=")
        ElseIf SharedState.SpeechOn Then
            CaptionTemp = Title & StringEncoder.DecodeBase64Unicode("LgAgAA==")
        End If

        ImagePath = Trim(ImagePath)

        If Len(ImagePath) Then
            Title = Space(6) & Title
            SendMessageA(Win.Handle.ToInt32, 1056, 0, Title)
            SharedState.ImagePaths.Add(ImagePath, Win.Handle.ToString)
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
            SharedState.BalloonFlags.Add(True, Win.Handle.ToString)
        Else
            SharedState.BalloonFlags.Add(False, Win.Handle.ToString)
        End If

        SharedState.TooltipHandles.Add(Win.Handle.ToInt32, Control.Handle.ToString)
        SharedState.ControlHandles.Add(Control.Handle.ToInt32, Win.Handle.ToString)

        If SharedState.SpeechOn Then
            CaptionTemp = CaptionTemp & Replace(Caption, StringEncoder.DecodeBase64Unicode("DQAKAA=="), StringEncoder.DecodeBase64Unicode("IAA="))
            SharedState.SpokenTexts.Add(CaptionTemp, Win.Handle.ToString)
        End If

        TitleTemp = Trim(TitleTemp)

        If Len(TitleTemp) Then SharedState.SoundPaths.Add(TitleTemp, Win.Handle.ToString)

        SharedState.CloseOnHover.Add(False, Win.Handle.ToString)

        If Len(SharedState.SoundFile) Or _
            SharedState.SpeechOn Or _
            Len(ImagePath) Or _
            Len(TitleTemp) Then
            Dim Elements As New TooltipWindow(Win.Handle)
        End If

        Return Win.Handle.ToInt32

    End Function

    ''' <summary>
    ''' CreateTooltip: Creates tooltip for a control and returns the tooltip's window handle. 
    ''' </summary>
    ''' <param name="Control">The control for which the tooltip is displayed.</param>
    ''' <param name="Balloon">Determines the tooltip is a balloon tooltip or regular tooltip.</param>
    ''' <param name="Title">The tooltip's title or leave it empty.</param>
    ''' <param name="Caption">Specifies the tooltip text.</param>
    ''' <param name="AutoPopDelay">The length of time in milliseconds it takes for the ToolTip to disappear when the pointer is stationary on a control.</param>
    ''' <param name="InitialDelay">The length of time in milliseconds the pointer must remain stationary on a control before the ToolTip window appears.</param>
    ''' <param name="ReshowDelay">The length of time in milliseconds it takes for subsequent ToolTip windows to appear as the pointer moves from one control to another.</param>
    ''' <param name="BackColor">The tooltip's background color or leave it Nothing (null) to use the default color.</param>
    ''' <param name="ForeColor">The tooltip's text and title color or leave it Nothing (null) to use the default color.</param>
    ''' <param name="Icon">An integer value that specifies what icon to use 
    ''' 0 - none value from the CustomTip.ToolTipIcon Enum and .net ToolTipIcon Enum.
    ''' 1 - information value from the CustomTip.ToolTipIcon Enum 
    ''' or ToolTipIcon.Info value from .net ToolTipIcon Enum.
    ''' 2 - warning value from the CustomTip.ToolTipIcon Enum or .net ToolTipIcon Enum.
    ''' 3 - error value from the CustomTip.ToolTipIcon Enum 
    ''' or ToolTipIcon.Error value from .net ToolTipIcon Enum.</param>
    ''' <returns>The tooltip's window handle.</returns>
    Public Function CreateTooltip( _
                        ByVal Control As Control, _
                        ByVal Balloon As Boolean, _
                        ByVal Title As String, _
                        ByVal Caption As String, _
                        ByVal BackColor As Object, _
                        ByVal ForeColor As Object, _
                        ByVal Icon As ToolTipIcon, _
                        ByVal AutoPopDelay As Integer, _
                        ByVal InitialDelay As Integer, _
                        ByVal ReshowDelay As Integer) As Integer

        Dim Tip As New ToolTip
        ' Same steps as the first overload, with all three delays taken from the caller.
        Dim Win As System.Windows.Forms.NativeWindow = CType(GetType(System.Windows.Forms.ToolTip).GetField(StringEncoder.DecodeBase64Unicode("dwBpAG4AZABvAHcA"), System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance).GetValue(Tip), System.Windows.Forms.NativeWindow)

        Dim OldTipHandle As Integer
        Dim Opacity As Byte = 255
        Dim StartDelay As Boolean = True
        Dim ToolTipFont As Font = Nothing
        Dim ImagePath As String = ""
        Dim TitleTemp As String = ""
        Dim CaptionTemp As String

        On Error Resume Next

        If (Icon < 0 Or Icon > 3) Then
            Icon = ToolTipIcon.balNone
        End If
        '   Assign  parameters

        Tip.AutoPopDelay = AutoPopDelay
        Tip.InitialDelay = InitialDelay
        ' A negative delay makes ToolTip raise. The assignment is then skipped and the previous
        ' value stays.
        Tip.ReshowDelay = ReshowDelay
        Err.Clear()

        Tip.SetToolTip(Control, Caption)

        ' The control's earlier tooltip, if any, is removed from every list and released before
        ' the new one is recorded.
        OldTipHandle = CType(SharedState.TooltipHandles(Control.Handle.ToString), Integer)

        If Err.Number <> 0 Then
            Err.Clear()
        Else

            SharedState.TooltipHandles.Remove(Control.Handle.ToString)

            SharedState.ControlHandles.Remove(OldTipHandle.ToString)
            SharedState.SpokenTexts.Remove(OldTipHandle.ToString)
            SharedState.ImagePaths.Remove(OldTipHandle.ToString)
            SharedState.BalloonFlags.Remove(OldTipHandle.ToString)
            SharedState.SoundPaths.Remove(OldTipHandle.ToString)
            SharedState.CloseOnHover.Remove(OldTipHandle.ToString)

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

        ' The class style is shared by every tooltip of the class, so the added bit is not limited
        ' to this window.
        SetClassLong(Win.Handle.ToInt32, -26, CType(IIf(StartDelay, GetClassLong(Win.Handle.ToInt32, -26) Or &H20000, 0), Integer))

        If Len(Trim(Title)) = 0 Then
            Title = StringEncoder.DecodeBase64Unicode("IAA=")
        ElseIf SharedState.SpeechOn Then
            CaptionTemp = Title & StringEncoder.DecodeBase64Unicode("LgAgAA==")
        End If

        ImagePath = Trim(ImagePath)

        If Len(ImagePath) Then
            Title = Space(6) & Title
            SendMessageA(Win.Handle.ToInt32, 1056, 0, Title)
            SharedState.ImagePaths.Add(ImagePath, Win.Handle.ToString)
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
            SharedState.BalloonFlags.Add(True, Win.Handle.ToString)
        Else
            SharedState.BalloonFlags.Add(False, Win.Handle.ToString)
        End If

        SharedState.TooltipHandles.Add(Win.Handle.ToInt32, Control.Handle.ToString)
        SharedState.ControlHandles.Add(Control.Handle.ToInt32, Win.Handle.ToString)

        If SharedState.SpeechOn Then
            CaptionTemp = CaptionTemp & Replace(Caption, StringEncoder.DecodeBase64Unicode("DQAKAA=="), StringEncoder.DecodeBase64Unicode("IAA="))
            SharedState.SpokenTexts.Add(CaptionTemp, Win.Handle.ToString)
        End If

        TitleTemp = Trim(TitleTemp)

        If Len(TitleTemp) Then SharedState.SoundPaths.Add(TitleTemp, Win.Handle.ToString)

        SharedState.CloseOnHover.Add(False, Win.Handle.ToString)

        If Len(SharedState.SoundFile) Or SharedState.SpeechOn Or Len(ImagePath) Or Len(TitleTemp) Then
            Dim Elements As New TooltipWindow(Win.Handle)
        End If

        ' The returned Int32 is the key the next call for this control finds through TooltipHandles.
        Return Win.Handle.ToInt32

    End Function

#End Region

End Class
End Namespace
