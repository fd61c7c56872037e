Imports TooltipLib

' The tooltip library's shared lists and the rules the demo's buttons rest on.
Public Class GardeVelTests

    ' PlayFile: a blank name and a file that does not exist give False before any sound is played.
    <Fact>
    Public Sub PlayFile_BlankOrMissingName_False()
        Assert.False(SharedState.PlayFile(""))
        Assert.False(SharedState.PlayFile("   ", 1))
        Assert.False(SharedState.PlayFile(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".wav")))
    End Sub

    ' GetTooltips copies the shared texts, in order, into a zero-based array; Tooltips hands out
    ' the live collection.
    <Fact>
    Public Sub GetTooltips_And_Tooltips_ReadTheSharedCollection()
        Dim Tip As New CustomTip
        SharedState.TooltipHandles.Clear()
        Assert.Empty(Tip.GetTooltips())

        SharedState.TooltipHandles.Add(101, "11")
        SharedState.TooltipHandles.Add(202, "22")
        SharedState.TooltipHandles.Add(303, "33")
        Assert.Equal(New String() {"101", "202", "303"}, Tip.GetTooltips())
        Assert.Same(SharedState.TooltipHandles, Tip.Tooltips)

        SharedState.TooltipHandles.Remove("22")
        Assert.Equal(New String() {"101", "303"}, Tip.GetTooltips())
        SharedState.TooltipHandles.Clear()
    End Sub

    ' The icon numbers sent with the title: 0 none, 1 info, 2 warning, 3 error.
    <Fact>
    Public Sub ToolTipIcon_Values0To3()
        Assert.Equal(New Integer() {0, 1, 2, 3}, New Integer() {CustomTip.ToolTipIcon.balNone, CustomTip.ToolTipIcon.balInfo, CustomTip.ToolTipIcon.balWarning, CustomTip.ToolTipIcon.balError})
    End Sub

    ' Clear ToolTips: ReleaseToolTip drops every entry of that tooltip, the control's text by the
    ' handle in ControlHandles, and leaves other tooltips alone; without user32 the window is not
    ' destroyed, so it returns False.
    <Fact>
    Public Sub ReleaseToolTip_DropsOnlyThatTooltipsEntries()
        Dim Tip As New CustomTip
        SharedState.TooltipHandles.Clear() : SharedState.ControlHandles.Clear() : SharedState.BalloonFlags.Clear()
        SharedState.SoundPaths.Clear() : SharedState.CloseOnHover.Clear()
        For Each h As Integer In New Integer() {500, 600}
            SharedState.TooltipHandles.Add(h, (h \ 10).ToString)
            SharedState.ControlHandles.Add(h \ 10, h.ToString)
            SharedState.BalloonFlags.Add(True, h.ToString)
            SharedState.SoundPaths.Add("x.wav", h.ToString)
            SharedState.CloseOnHover.Add(False, h.ToString)
        Next

        Assert.False(Tip.ReleaseToolTip(500))

        Assert.Equal(New String() {"600"}, Tip.GetTooltips())
        For Each List As Collection In New Collection() {SharedState.ControlHandles, SharedState.BalloonFlags, SharedState.SoundPaths, SharedState.CloseOnHover}
            Assert.False(List.Contains("500"))
            Assert.True(List.Contains("600"))
        Next
        SharedState.TooltipHandles.Clear() : SharedState.ControlHandles.Clear() : SharedState.BalloonFlags.Clear()
        SharedState.SoundPaths.Clear() : SharedState.CloseOnHover.Clear()
    End Sub

    ' The hidden strings are not decoded, so both tooltip calls stop there and raise to the caller
    ' with nothing recorded, and there is then no tooltip to show.
    <Fact>
    Public Sub TooltipCalls_StopAtTheHiddenString()
        Dim Tip As New CustomTip
        SharedState.TooltipHandles.Clear()
        Using b As New Button
            Assert.Throws(Of NotSupportedException)(Function() Tip.CreateTooltip(b, True, "Title", "Text", Nothing, Nothing, CustomTip.ToolTipIcon.balInfo))
            Assert.Throws(Of NotSupportedException)(Function() Tip.CreateOnDemandTooltip(b, "Text", True, "Title", Nothing, Nothing, CustomTip.ToolTipIcon.balInfo, True, True, 200, Nothing, "", ""))
            Assert.Equal(0, SharedState.TooltipHandles.Count)
            Assert.False(Tip.ShowToolTipCentered(b, 1))
        End Using
    End Sub

End Class
