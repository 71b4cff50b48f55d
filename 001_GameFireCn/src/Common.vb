' Module-wide paths, memory trimming across running processes, and checks on saved profile
' settings and a registry game-mode flag; none of these members depends on another, so they can be
' called in any order.
Imports System.Runtime.InteropServices
Module Common
    'Common
    Friend RootDir As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\SelneTo\Game Fire"
    Friend GMFile As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\SelneTo\Game Fire\" & "game_mode"
    Private Declare Auto Function SetProcessWorkingSetSize Lib "kernel32.dll" (ByVal procHandle As IntPtr, ByVal min As IntPtr, ByVal max As IntPtr) As Boolean

    Friend Sub Defrag_Memory()
        Dim Processes As System.Diagnostics.Process() = System.Diagnostics.Process.GetProcesses
        For Each p As Process In Processes
            Try
                ' Passing -1 for both sizes asks Windows to trim the working set as far as
                ' possible; reading Handle throws for processes the caller cannot open, and the
                ' empty Catch lets the loop go on to the next one.
                SetProcessWorkingSetSize(p.Handle, New IntPtr(-1), New IntPtr(-1))
            Catch ex As Exception
            End Try
            ' Runs for every process, failed or not, so each Process object from GetProcesses is
            ' released.
            p.Dispose()
        Next
    End Sub

    Friend Function Check_Profile() As Boolean
        ' Returns False only when all fourteen flags are False; any single True setting makes it
        ' return True.
        If My.Settings.Printer = False AndAlso My.Settings.Scanner = False AndAlso My.Settings.TabletPC = False AndAlso My.Settings.Themes = False AndAlso My.Settings.Aero = False AndAlso My.Settings.NetShare = False AndAlso My.Settings.WinSearch = False AndAlso My.Settings.MediaCntr = False AndAlso My.Settings.WinUpdate = False AndAlso My.Settings.Defrag = False AndAlso My.Settings.Diagnostics = False AndAlso My.Settings.Other = False AndAlso My.Settings.WinFirewall = False AndAlso My.Settings.WinDefender = False Then
            Return False
        Else
            Return True
        End If
    End Function

    Friend Function GameMode() As Boolean
        ' A missing GameMode value falls back to the default 0, giving False; only a stored 1
        ' gives True.
        If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\SelneTo\Game Fire", "GameMode", 0) = 1 Then
            Return True
        Else
            Return False
        End If
    End Function

End Module
