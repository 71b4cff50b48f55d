Imports System.IO
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Xunit

Public Class GFTrayTests

    ''' <summary>
    ''' Only the file name is kept, because RunMono joins it to the build folder and runs it there
    ''' under mono.
    ''' </summary>
    Private Shared ReadOnly TrayRunExe As String = Path.GetFileName(GetType(TrayRun).Assembly.Location)

    ' FrmMain as My.Application makes it: the default instance, shown.
    Private Shared Function StartTray() As GFTray.FrmMain
        ' Showing the default instance raises its Load event, so a caller that wraps StartTray in
        ' StandInCallsOf counts the working-set calls made while loading.
        Dim frm As GFTray.FrmMain = GFTray.My.MyProject.Forms.FrmMain
        frm.Show()
        Return frm
    End Function

    <Fact>
    Public Sub Start_LoadsHiddenWithTrayIcon()
        Dim frm As GFTray.FrmMain = Nothing
        ' FrmMain_Load trims GFTray's own working set once.
        Assert.Equal(1, StandInCallsOf(Sub() frm = StartTray()))
        ' After load the tray icon is visible, has the expected tooltip text and carries a
        ' 16-pixel icon.
        Assert.True(frm.NIcon.Visible)
        Assert.Equal("Ty2y游戏加速", frm.NIcon.Text)
        Assert.Equal(16, frm.NIcon.Icon.Width)
        frm.Close()
    End Sub

    <Fact>
    Public Sub DoubleClick_StartsGameFireCnAndExits()
        Using run As Process = RunMono(TrayRunExe, True, "DoubleClick")
            ' Exit code 0 means TrayRun's Application.Run returned, so GFTray exited after
            ' starting GameFireCn.
            Assert.Equal(0, run.ExitCode)
            ' One call is GFTray's own at its start; GameFireCn makes one for each process.
            Assert.True(StandInCalls(run.StandardError.ReadToEnd()) > 2)
        End Using
    End Sub

    <Fact>
    Public Sub DoubleClick_WithoutGameFireCn_ShowsErrorAndStays()
        ' This is a precondition: with no GameFireCn.exe beside the test host, the double click
        ' has to take its failure path.
        Assert.False(File.Exists(Path.Combine(Application.StartupPath, "GameFireCn.exe")))
        Dim frm As GFTray.FrmMain = StartTray()
        Dim errorBox As String = Nothing
        ' The error box is modal, so DoubleClick blocks until it closes. The timer's Tick still
        ' runs inside that modal loop every 200 ms, closes any form other than frm and records its
        ' title.
        Dim closer As New Timer With {.Interval = 200}
        AddHandler closer.Tick, Sub()
                                    For Each open As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                        If open IsNot frm Then errorBox = open.Text : open.Close()
                                    Next
                                End Sub
        closer.Start()
        DoubleClick(frm)
        closer.Dispose()
        Assert.Equal("Ty2y游戏加速", errorBox)
        ' The tray form stays open after the error instead of exiting.
        Assert.False(frm.IsDisposed)
        frm.Close()
    End Sub

    <Fact>
    Public Sub SessionEnding_TurnsOffGameMode()
        Dim gmFile As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "SelneTo", "Game Fire", "game_mode")
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\SelneTo\Game Fire")
            key.SetValue("GameMode", 1, RegistryValueKind.DWord)
            key.Flush()
        End Using
        Directory.CreateDirectory(Path.GetDirectoryName(gmFile))
        File.WriteAllText(gmFile, "")
        ' The marker file is made read-only, so the test also covers removing a file with that
        ' attribute.
        File.SetAttributes(gmFile, FileAttributes.ReadOnly)
        Using run As Process = RunMono(TrayRunExe, True, "SessionEnding")
            Assert.Equal(0, run.ExitCode)
            ' TrayRun prints the value and kind it reads afterwards, so "0 DWord" shows GameMode
            ' went from 1 to 0 and stayed a DWord.
            Assert.Equal("0 DWord", run.StandardOutput.ReadToEnd())
        End Using
        Assert.False(File.Exists(gmFile))
        ' With no file to delete it ends the same way.
        Using run As Process = RunMono(TrayRunExe, True, "SessionEnding")
            Assert.Equal(0, run.ExitCode)
        End Using
    End Sub

End Class
