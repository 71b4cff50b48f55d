Module Program
    'Start: shows FrmProgress while the memory is tidied, then ends.
    Sub Main()
        FrmProgress.LblProgress.Text = "正在整理内存..."
        FrmProgress.Show()
        Application.DoEvents()
        If My.Settings.MemDefrag = True Then
            Defrag_Memory()
        End If
        FrmProgress.Close()
    End Sub

End Module
