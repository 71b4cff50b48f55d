' Runs as a hidden tray icon: a double-click hands off to GameFireCn.exe and exits, and when the
' Windows session ends it first clears the game-mode flag and marker file.
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Public Class FrmMain

    Private GMFile As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\SelneTo\Game Fire\game_mode"

    Private Sub FrmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Visible = False
        ' Mono's NotifyIcon leaves itself out of the container that it is made with; in it, the icon is
        ' disposed with the form, before Windows Forms ends.
        components.Add(NIcon)
        ' The handler ignores the event arguments, so any logoff or shutdown resets game mode.
        AddHandler SystemEvents.SessionEnding, New SessionEndingEventHandler(AddressOf TurnOff_GameMode)
        ' Passing -1 for both sizes asks Windows to trim this idle process's working set.
        SetProcessWorkingSetSize(Process.GetCurrentProcess().Handle, New IntPtr(-1), New IntPtr(-1))
    End Sub

    Private Sub NIcon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles NIcon.DoubleClick
        Try
            Process.Start(Application.StartupPath & "\GameFireCn.exe")
            ' Reached only if the start succeeded; a missing executable throws Win32Exception and
            ' the icon stays.
            Application.Exit()
        Catch exx As ComponentModel.Win32Exception
            MessageBox.Show("Ty2y游戏加速文件丢失或异常。", "Ty2y游戏加速", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    <DllImport("kernel32.dll", EntryPoint:="SetProcessWorkingSetSize", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Private Shared Function SetProcessWorkingSetSize(ByVal procHandle As IntPtr, ByVal min As IntPtr, ByVal max As IntPtr) As Boolean
    End Function

    Private Sub TurnOff_GameMode()
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SelneTo\Game Fire", "GameMode", 0, RegistryValueKind.DWord)
        If IO.File.Exists(GMFile) Then
            ' Cleared first because File.Delete fails on a read-only file.
            IO.File.SetAttributes(GMFile, IO.FileAttributes.Normal)
            IO.File.Delete(GMFile)
        End If
        Application.Exit()
    End Sub

End Class
