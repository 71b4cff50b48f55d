Imports Microsoft.Win32
Imports Xunit

Public Class GameFireCnTests

    <Fact>
    Public Sub Start_ShowsProgressWhileMemoryIsTidied()
        ' The default settings object is shared by all tests, and the Reload at the end drops
        ' these in-memory changes.
        Dim settings As GameFireCn.My.MySettings = GameFireCn.My.MySettings.Default
        For Each memDefrag As Boolean In {True, False}
            settings.MemDefrag = memDefrag
            ' The form is fetched inside the loop because Main closes and disposes it, and the
            ' default-instance property then hands out a new one.
            Dim frm As GameFireCn.FrmProgress = GameFireCn.My.MyProject.Forms.FrmProgress
            Dim shownText As String = Nothing
            ' The label text is captured when the form becomes visible, since Main closes it
            ' before returning.
            AddHandler frm.VisibleChanged, Sub() If frm.Visible Then shownText = frm.LblProgress.Text
            Dim calls As Integer = StandInCallsOf(AddressOf GameFireCn.Program.Main)
            Assert.Equal("正在整理内存...", shownText)
            Assert.True(frm.IsDisposed)
            ' With MemDefrag on, Defrag_Memory makes more than one working-set call; with it off,
            ' Main makes none.
            If memDefrag Then Assert.True(calls > 1) Else Assert.Equal(0, calls)
        Next
        settings.Reload()
    End Sub

    <Fact>
    Public Sub Start_SkipsProcessesWhoseCallThrows()
        ' Without the stand-in every SetProcessWorkingSetSize call throws.
        Using run As Process = RunMono("GameFireCn.exe", False)
            ' Exit code 0 without the preload shows each failing call is caught and the loop goes
            ' on, and no calls are logged.
            Assert.Equal(0, run.ExitCode)
            Assert.Equal(0, StandInCalls(run.StandardError.ReadToEnd()))
        End Using
    End Sub

    <Fact>
    Public Sub CheckProfile_CountsOnlyThePauseFlags()
        Dim settings As GameFireCn.My.MySettings = GameFireCn.My.MySettings.Default
        ' These options are all set on but are not pause flags, so Check_Profile still returns
        ' False.
        settings.MemDefrag = True
        settings.AutoUpdate = True
        settings.Minimize = True
        settings.OpenMod = 1
        settings.TasksOptimize = True
        Assert.False(GameFireCn.Common.Check_Profile())
        ' Each of the 14 flags is switched on alone and then off again, so every one must make
        ' Check_Profile True on its own.
        For Each flag As String In {"Printer", "Scanner", "TabletPC", "Themes", "Aero", "NetShare", "WinSearch", "MediaCntr", "WinUpdate", "Defrag", "Diagnostics", "Other", "WinFirewall", "WinDefender"}
            settings(flag) = True
            Assert.True(GameFireCn.Common.Check_Profile(), flag)
            settings(flag) = False
        Next
        settings.Reload()
    End Sub

    <Fact>
    Public Sub GameMode_IsOnOnlyWhenTheValueIsOne()
        ' The False argument lets deletion pass when the key is absent. A missing key, an empty
        ' key and the value 0 all give False, and only 1 gives True.
        Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\SelneTo\Game Fire", False)
        Assert.False(GameFireCn.Common.GameMode())
        Registry.CurrentUser.CreateSubKey("SOFTWARE\SelneTo\Game Fire").Close()
        Assert.False(GameFireCn.Common.GameMode())
        Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\SelneTo\Game Fire", "GameMode", 0, RegistryValueKind.DWord)
        Assert.False(GameFireCn.Common.GameMode())
        Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\SelneTo\Game Fire", "GameMode", 1, RegistryValueKind.DWord)
        Assert.True(GameFireCn.Common.GameMode())
    End Sub

End Class
