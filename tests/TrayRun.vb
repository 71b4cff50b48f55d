Imports System.Reflection
Imports System.Windows.Forms
Imports Microsoft.Win32

' GFTray's exits end Windows Forms for the whole process, and it starts GameFireCn.exe from its own
' folder, which in a test is the test host's. So this Main runs FrmMain, as My.Application does, in
' a process of its own started from the build folder; once it is shown, the job named by the first
' argument runs. It returns 0 when GFTray has exited, and after a session's end writes the GameMode
' value that it sees (this process's registry is read afresh, the test's is not).
Friend Module TrayRun

    Friend Sub DoubleClick(frm As GFTray.FrmMain)
        GetType(NotifyIcon).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.NIcon, {EventArgs.Empty})
    End Sub

    Function Main(args As String()) As Integer
        Dim frm As GFTray.FrmMain = GFTray.My.MyProject.Forms.FrmMain
        AddHandler frm.Shown, Sub()
                                  If args(0) = "DoubleClick" Then
                                      DoubleClick(frm)
                                  Else
                                      ' Mono keeps no SessionEnding handlers, so the one that FrmMain_Load adds is called here.
                                      GetType(GFTray.FrmMain).GetMethod("TurnOff_GameMode", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, Nothing)
                                  End If
                              End Sub
        Application.Run(frm)
        If args(0) = "SessionEnding" Then
            Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\SelneTo\Game Fire")
            Console.Write(key.GetValue("GameMode") & " " & key.GetValueKind("GameMode").ToString())
        End If
        Return 0
    End Function

End Module
