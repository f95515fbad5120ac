''' <summary>One test for each job in shared/JOBS.md, through the program's own forms and handlers.</summary>
Public Class JobTests

    <Fact>
    Public Sub Job01_StartListsDrivesAndTheSelectedDrivesFolders()
        Ui.Run(Sub()
                   Dim m As Main = Ui.Main
                   Assert.Equal("en", My.Settings.lang)
                   Dim drive As TreeNode = m.tv.Nodes(m.tv.Nodes.Count - 1)
                   Assert.Contains("Total size: ", drive.Text)
                   Assert.Contains(", free space: ", drive.Text)
                   Dim tmp As TreeNode = drive.Nodes.Find("/tmp", False)(0)
                   Assert.Matches("^[\d,.]+ (bytes?|KB|MB|GB) ~ tmp$", tmp.Text)
                   Assert.Equal("Highlighted: " & m.tv.SelectedNode.Name, m.tsslHL.Text)
                   Assert.Equal("Checked:  0 folder / 0  byte, 0 file / 0  byte", m.tsslSum.Text)
               End Sub)
    End Sub

End Class
