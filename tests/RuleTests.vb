''' <summary>The rules, branches and error paths that the jobs rest on.</summary>
Public Class RuleTests

    ''' <summary>
    ''' Worked values: 1536 is 1.5 KB yet shows "2 KB" with no decimal, while 1572864 = 1.5 × 1024²,
    ''' 3758096384 = 3.5 × 1024³ and 1649267441664 = 1.5 × 1024⁴ keep one decimal in MB, GB and TB;
    ''' 0 and 1 take "byte", 2 takes "bytes".
    ''' </summary>
    <Theory>
    <InlineData(0L, "0 byte")>
    <InlineData(1L, "1 byte")>
    <InlineData(2L, "2 bytes")>
    <InlineData(1536L, "2 KB")>
    <InlineData(1572864L, "1.5 MB")>
    <InlineData(3758096384L, "3.5 GB")>
    <InlineData(1649267441664L, "1.5 TB")>
    Public Sub IntelligentSizeStepsBy1024WithSingularAndPluralBytes(ByVal bytes As Long, ByVal expected As String)
        Ui.Run(Sub()
                   Dim m As Main = Ui.Main
                   Assert.Equal(expected, IntelligentSize(bytes))
               End Sub)
    End Sub

    <Fact>
    Public Sub ListRowsSplitOnTheLastTwoSeparators()
        Ui.Run(Sub()
                   Dim m As Main = Ui.Main
                   ' The path itself contains " ~ ", so only the last two separators may split off
                   ' the kind and the size; everything before them is the path.
                   Assert.Equal("/a ~ b/c.txt", GetResFullPath("/a ~ b/c.txt ~ file ~ 3 KB"))
                   My.Settings.separator = "|"
                   Try
                       ' With the separator set to "|", only the last two "~" are replaced, so the
                       ' " ~ " inside the path is kept.
                       Assert.Equal("/a ~ b/c.txt | file | 3 KB", GetItemWithNewSeparator("/a ~ b/c.txt ~ file ~ 3 KB", "~"))
                   Finally
                       My.Settings.separator = "~"
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub LocalizeFallsBackToTheKeyAndIgnoresCase()
        Ui.Run(Sub()
                   Dim m As Main = Ui.Main
                   ' An unknown key comes back unchanged; a key in another case still finds its
                   ' entry, whose text ends in a space because it prefixes the product name.
                   Assert.Equal("no_such_key", Localize("no_such_key"))
                   Assert.Equal("About ", Localize("ABOUT"))
               End Sub)
    End Sub

    <Fact>
    Public Sub TallyCountsTickedItemsAndAFolderTakesOverItsTickedDescendants()
        Ui.Run(Sub()
                   Dim m As Main = Ui.Fresh
                   ' The loose file has 3 bytes and the folder's files have 1 and 5, so the folder
                   ' totals 6 bytes, while a.txt ticked alone counts 0 as a trial-masked node.
                   File.WriteAllText("/tmp/1tp-test-tally.txt", "abc")
                   Dim dir As String = Ui.Folder("tally [1]", "a.txt", "a", "b.txt", "bbbbb")
                   Try
                       Ui.Node("/tmp/1tp-test-tally.txt").Checked = True
                       Assert.Equal("Checked: 0 folder / 0 byte, 1 file / 3 bytes", m.tsslSum.Text)
                       Ui.Node(dir & "/a.txt").Checked = True
                       Assert.Equal("Checked: 0 folder / 0 byte, 2 files / 3 bytes", m.tsslSum.Text)
                       ' Ticking the folder takes over its ticked a.txt: the file count drops from
                       ' 2 to 1, the folder adds 1 folder / 6 bytes, and its row follows the loose
                       ' file's.
                       Ui.Node(dir).Checked = True
                       Assert.Equal("Checked: 1 folder / 6 bytes, 1 file / 3 bytes", m.tsslSum.Text)
                       Assert.Equal({"/tmp/1tp-test-tally.txt ~ file ~ 3 bytes", dir & " ~ folder ~ 6 bytes"}, m.lbCRS.Items.Cast(Of String).Skip(1))
                       Dim inside As TreeNode = Ui.Node(dir & "/b.txt")
                       ' A file under a ticked folder is unticked again with "check_again";
                       ' unticking the folder returns the tally to the loose file alone and leaves
                       ' two rows.
                       inside.Checked = True
                       Assert.False(inside.Checked)
                       Assert.Equal(Localize("check_again"), Ui.Shown.Single)
                       Ui.Node(dir).Checked = False
                       Assert.Equal("Checked: 0 folder / 0 byte, 1 file / 3 bytes", m.tsslSum.Text)
                       Assert.Equal(2, m.lbCRS.Items.Count)
                   Finally
                       File.Delete("/tmp/1tp-test-tally.txt")
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub CopyAndMoveRefuseAFolderIntoItselfAndCopiesBesideItselfAreNumbered()
        Ui.Run(Sub()
                   Dim m As Main = Ui.Fresh
                   Dim dir As String = Ui.Folder("into [1]", "a.txt", "a", "sub/b.txt", "b")
                   Ui.Node(dir).Checked = True
                   ' Copying or moving a ticked folder into its own subfolder is refused with
                   ' "cannot_copy" or "cannot_move" plus "source -> target", and the folder's
                   ' entries stay as they were.
                   Ui.Pick(dir & "/sub")
                   Ui.Click(m.tsbCopy)
                   Ui.Pick(dir & "/sub")
                   Ui.Click(m.tsbMove)
                   Assert.Equal({Localize("cannot_copy") & vbCrLf & dir & " -> " & dir & "/sub", Localize("cannot_move") & vbCrLf & dir & " -> " & dir & "/sub"}, Ui.Shown.Where(Function(s) s.Contains(" -> ")))
                   Assert.Equal({"a.txt", "sub"}, Directory.GetFileSystemEntries(dir).Select(Function(p) Path.GetFileName(p)).OrderBy(Function(p) p))
                   m.tv.Nodes.Find(dir, True)(0).Checked = False
                   Ui.Node(dir & "/a.txt").Checked = True
                   ' Two copies of a.txt into its own folder are numbered 0 and 1, so an existing
                   ' copy name is not overwritten.
                   For i As Integer = 1 To 2
                       Ui.Pick(dir)
                       Ui.Click(m.tsbCopy)
                   Next
                   Assert.True(File.Exists(dir & "/1TP Copy 0 - a.txt"))
                   Assert.True(File.Exists(dir & "/1TP Copy 1 - a.txt"))
               End Sub)
    End Sub

    <Fact>
    Public Sub RenameCancelsOnAnEmptyOrTheSameName()
        Ui.Run(Sub()
                   Dim m As Main = Ui.Main
                   Dim dir As String = Ui.Folder("samename", "a.txt", "a")
                   Dim f As TreeNode = Ui.Node(dir & "/a.txt")
                   ' A name equal to the old one apart from case, and a name of only spaces, both
                   ' cancel: the prompt appears twice with no error, and the file and node keep
                   ' their names.
                   Ui.Type("A.TXT")
                   Ui.Press(Keys.F2)
                   Ui.Type("  ")
                   Ui.Press(Keys.F2)
                   Assert.Equal({Localize("rename_res2"), Localize("rename_res2")}, Ui.Shown)
                   Assert.Equal({dir & "/a.txt"}, Directory.GetFiles(dir))
                   Assert.Equal(dir & "/a.txt", f.Name)
               End Sub)
    End Sub

    <Fact>
    Public Sub ReloadKeepsTheTrialLimitBelowLevel2AndDropsAGoneItem()
        Ui.Run(Sub()
                   Dim m As Main = Ui.Main
                   Dim dir As String = Ui.Folder("deep", "sub/a.txt", "aaaa")
                   ' sub sits one level below the test folder, so reloading it keeps the trial
                   ' mask and a Tag of 0; once sub is deleted, reloading drops its node.
                   Dim n As TreeNode = Ui.Node(dir & "/sub")
                   Ui.Click(m.tsmiReloadSel)
                   Assert.Equal("[Full version only] ~ sub", n.Text)
                   Assert.Equal(0L, CLng(n.Tag))
                   Directory.Delete(dir & "/sub", True)
                   Ui.Click(m.tsmiReloadSel)
                   Assert.Null(n.Parent)
               End Sub)
    End Sub

End Class
