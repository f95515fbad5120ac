''' <summary>One test for each job in shared/JOBS.md, through the program's own forms and handlers.</summary>
Public Class JobTests

    ''' <summary>
    ''' The last root node is the drive mounted at /, whose text joins its name, total size and free
    ''' space with the separator "~"; the licence label in the status bar is expected to be a link
    ''' while no licence has been accepted.
    ''' </summary>
    <Fact>
    Public Sub Job01_StartListsDrivesAndTheSelectedDrivesFolders()
        Ui.Run(Sub()
                   Dim m As Main = Ui.Fresh
                   Assert.Equal("en", My.Settings.lang)
                   Assert.True(My.Settings.upgraded)
                   Dim drive As TreeNode = m.tv.Nodes(m.tv.Nodes.Count - 1)
                   Assert.Matches("^.* \(/\) ~ Total size: .+, free space: .+$", drive.Text)
                   ' Find with False searches only the drive node's direct children, so /tmp must
                   ' be listed at the first level under its full path as node name, with its size
                   ' placed before its name.
                   Dim tmp As TreeNode = drive.Nodes.Find("/tmp", False)(0)
                   Assert.Matches("^[\d,.]+ (bytes?|KB|MB|GB) ~ tmp$", tmp.Text)
                   Assert.True(m.tsslLicense.IsLink)
                   ' The splash's label moves, and only on the form's own thread.
                   Using s As New Splash
                       Dim offThread As Boolean
                       ' InvokeRequired is sampled inside each TextChanged, so one change raised
                       ' from another thread latches offThread to True for the rest of the test.
                       AddHandler s.lProgress.TextChanged, Sub() offThread = offThread OrElse s.InvokeRequired
                       s.Show()
                       Ui.Settle()
                       Assert.StartsWith(Localize("computing1") & " >", s.lProgress.Text)
                       Assert.False(offThread)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub Job02_BrowseListsOnceWithTheTrialLimitAndDropsAGonePath()
        Ui.Run(Sub()
                   ' The folder holds a.txt with 5 bytes and d/b.txt with 1 byte, so the expected
                   ' total is 5 + 1 = 6 bytes, which is also kept as a Long in the node's Tag.
                   Dim dir As String = Ui.Folder("browse", "a.txt", "hello", "d/b.txt", "x")
                   Dim n As TreeNode = Ui.Node(dir)
                   Assert.Equal("6 bytes ~ 1tp-test-browse", n.Text)
                   Assert.Equal(6L, CLng(n.Tag))
                   ' The children come folder first, then file, and each is masked as "[Full
                   ' version only]" with a Tag of 0, so sizes below this level are not counted.
                   Assert.Equal({"[Full version only] ~ d", "[Full version only] ~ a.txt"}, n.Nodes.Cast(Of TreeNode).Select(Function(c) c.Text))
                   Assert.Equal(0L, CLng(n.Nodes(1).Tag))
                   ' Deleting d on disk and then selecting its node must show "no_removed" with
                   ' the path and detach the node, leaving only a.txt under the folder.
                   Directory.Delete(dir & "/d", True)
                   Dim gone As TreeNode = n.Nodes(0)
                   Ui.Main.tv.SelectedNode = gone
                   Assert.Equal(Localize("no_removed") & vbCrLf & dir & "/d", Ui.Shown.Single)
                   Assert.Null(gone.Parent)
                   Assert.Equal(1, n.Nodes.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub Job03_CheckFillsTheListAndCtrlDRemovesRows()
        Ui.Run(Sub()
                   Dim m As Main = Ui.Fresh
                   Dim dir As String = Ui.Folder("check", "a.txt", "a")
                   ' Row 0 of lbCRS holds a prompt, so the first ticked item lands at index 1; the
                   ' file shows 0 byte because nodes at this depth carry a Tag of 0, as Job02
                   ' shows, and the tally uses the same 0.
                   Dim f As TreeNode = Ui.Node(dir & "/a.txt")
                   f.Checked = True
                   Assert.Equal(dir & "/a.txt ~ file ~ 0 byte", m.lbCRS.Items(1))
                   Assert.Equal("Checked: 0 folder / 0 byte, 1 file / 0 byte", m.tsslSum.Text)
                   ' Ticking a root drive node is undone and answered with a single "not_drive"
                   ' message.
                   m.tv.Nodes(0).Checked = True
                   Assert.False(m.tv.Nodes(0).Checked)
                   Assert.Equal(Localize("not_drive"), Ui.Shown.Single)
                   ' With the row selected and the confirmation answered Yes, Ctrl+D removes the
                   ' row and unticks the matching tree node, leaving only the prompt row.
                   m.lbCRS.SetSelected(1, True)
                   Ui.Answer(DialogResult.Yes)
                   Ui.Press(Keys.Control Or Keys.D)
                   Assert.Equal(1, m.lbCRS.Items.Count)
                   Assert.False(f.Checked)
               End Sub)
    End Sub

    <Fact>
    Public Sub Job04_RecycleAsksFirstAndNeedsACheckedItem()
        Ui.Run(Sub()
                   Dim m As Main = Ui.Fresh
                   ' Delete with nothing ticked gives "no_check" and asks for no confirmation.
                   Ui.Press(Keys.Delete)
                   Assert.Equal(Localize("no_check"), Ui.Shown.Single)
                   Dim dir As String = Ui.Folder("recycle", "a.txt", "a")
                   Ui.Node(dir & "/a.txt").Checked = True
                   ' Answered No, the recycle prompt leaves the file in place; answered Yes
                   ' through the menu item, the file goes and its row is dropped, and since the
                   ' prompt appears once per attempt, "rb_right" is recorded twice.
                   Ui.Answer(DialogResult.No)
                   Ui.Click(m.tsbRecycle)
                   Assert.True(File.Exists(dir & "/a.txt"))
                   Ui.Answer(DialogResult.Yes)
                   Ui.Click(m.tsmiRecycle)
                   Assert.Equal({Localize("no_check"), Localize("rb_right"), Localize("rb_right")}, Ui.Shown)
                   Assert.False(File.Exists(dir & "/a.txt"))
                   Assert.Equal(1, m.lbCRS.Items.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub Job05_DeletePermanentlyRemovesTheItemsNodesAndRows()
        Ui.Run(Sub()
                   Dim m As Main = Ui.Fresh
                   Dim dir As String = Ui.Folder("delete", "a.txt", "a", "d/b.txt", "b")
                   Ui.Node(dir & "/a.txt").Checked = True
                   ' A file and a folder are ticked together; one Shift+Del with one "del_right"
                   ' confirmation must empty the folder on disk, in the tree and in the list.
                   Ui.Node(dir & "/d").Checked = True
                   Ui.Answer(DialogResult.Yes)
                   Ui.Press(Keys.Shift Or Keys.Delete)
                   Assert.Equal(Localize("del_right"), Ui.Shown.Single)
                   Assert.Empty(Directory.GetFileSystemEntries(dir))
                   Assert.Empty(Ui.Node(dir).Nodes)
                   Assert.Equal(1, m.lbCRS.Items.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub Job06_CopyToAFolderAndBesideItself()
        Ui.Run(Sub()
                   Dim m As Main = Ui.Fresh
                   Dim dir As String = Ui.Folder("copy", "a.txt", "a", "to/keep", "k")
                   Ui.Node(dir & "/a.txt").Checked = True
                   ' Ui.Pick chooses the target folder; Ctrl+C then copies the ticked file there
                   ' and adds a node for the copy under the target.
                   Ui.Pick(dir & "/to")
                   Ui.Press(Keys.Control Or Keys.C)
                   Assert.Equal("a", File.ReadAllText(dir & "/to/a.txt"))
                   Assert.NotEmpty(Ui.Main.tv.Nodes.Find(dir & "/to/a.txt", True))
                   ' Copying into the folder the file already sits in keeps the original and
                   ' writes a copy named "1TP Copy 0 - a.txt"; the list keeps only the prompt and
                   ' the a.txt row, so copies are not ticked.
                   Ui.Pick(dir)
                   Ui.Click(m.tsbCopy)
                   Assert.Equal("a", File.ReadAllText(dir & "/1TP Copy 0 - a.txt"))
                   Assert.True(File.Exists(dir & "/a.txt"))
                   Assert.Equal(2, m.lbCRS.Items.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub Job07_MoveToAFolderButNotIntoItsOwnFolder()
        Ui.Run(Sub()
                   Dim m As Main = Ui.Fresh
                   Dim dir As String = Ui.Folder("move", "a.txt", "a", "to/keep", "k")
                   Ui.Node(dir & "/a.txt").Checked = True
                   ' A move into the item's own folder is refused with "cannot_move2" followed by
                   ' "source -> target", and the file stays where it was.
                   Ui.Pick(dir)
                   Ui.Press(Keys.Control Or Keys.M)
                   Assert.Equal(Localize("cannot_move2") & vbCrLf & dir & "/a.txt -> " & dir, Ui.Shown.Last)
                   Assert.True(File.Exists(dir & "/a.txt"))
                   ' A real move removes the source, writes the file in the target, drops the
                   ' source's node from the whole tree and clears its row.
                   Ui.Pick(dir & "/to")
                   Ui.Click(m.tsmiMove)
                   Assert.False(File.Exists(dir & "/a.txt"))
                   Assert.Equal("a", File.ReadAllText(dir & "/to/a.txt"))
                   Assert.Empty(Ui.Main.tv.Nodes.Find(dir & "/a.txt", True))
                   Assert.Equal(1, m.lbCRS.Items.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub Job08_RenameAsksAgainOnForbiddenCharactersAndFollowsTheNewName()
        Ui.Run(Sub()
                   Dim m As Main = Ui.Fresh
                   Dim dir As String = Ui.Folder("rename", "version", "a", "docs/c.txt", "cc")
                   Dim f As TreeNode = Ui.Node(dir & "/version")
                   f.Checked = True
                   ' The two typed names answer the rename prompt in turn: "b?.txt" holds a
                   ' forbidden character, so after "invalid_char1" is acknowledged with OK the
                   ' prompt asks again and "b.txt" is taken.
                   Ui.Type("b?.txt")
                   Ui.Answer(DialogResult.OK)
                   Ui.Type("b.txt")
                   Ui.Press(Keys.F2)
                   Assert.Equal({Localize("rename_res2"), Localize("invalid_char1"), Localize("rename_res2")}, Ui.Shown)
                   Assert.True(File.Exists(dir & "/b.txt"))
                   ' After the rename the node's Name is rebuilt with the platform separator, its
                   ' masked text shows the new name, and its list row follows at index 1.
                   Assert.Equal(dir & Path.DirectorySeparatorChar & "b.txt", f.Name)
                   Assert.Equal("[Full version only] ~ b.txt", f.Text)
                   Assert.Equal(dir & Path.DirectorySeparatorChar & "b.txt ~ file ~ 0 byte", m.lbCRS.Items(1))
                   ' A renamed folder is rescanned; once it is ticked, a file inside it is refused.
                   Dim d As TreeNode = Ui.Node(dir & "/docs")
                   ' Renaming a folder rescans it, so its child is found under the new path
                   ' docs2/c.txt.
                   Ui.Type("docs2")
                   Ui.Press(Keys.F2)
                   Assert.Equal(dir & Path.DirectorySeparatorChar & "docs2", d.Name)
                   d.Checked = True
                   Ui.Shown.Clear()
                   ' Ticking a file inside an already ticked folder is refused with "check_again",
                   ' and the list stays at three rows: prompt, b.txt and docs2.
                   d.Nodes.Find(dir & "/docs2/c.txt", False).Single.Checked = True
                   Assert.Equal(Localize("check_again"), Ui.Shown.Single)
                   Assert.Equal(3, m.lbCRS.Items.Count)
                   ' Rename on a root drive node is refused with "rename_drive".
                   m.tv.SelectedNode = m.tv.Nodes(0)
                   Ui.Shown.Clear()
                   Ui.Click(m.tsmiRename)
                   Assert.Equal(Localize("rename_drive"), Ui.Shown.Single)
               End Sub)
    End Sub

    <Fact>
    Public Sub Job09_F4CopiesTheFullPath()
        Ui.Run(Sub()
                   Dim dir As String = Ui.Folder("path", "a.txt", "a")
                   Ui.Node(dir & "/a.txt")
                   ' F4 on the selected node puts its full path on the clipboard and confirms with
                   ' "copied_path".
                   Ui.Press(Keys.F4)
                   Assert.Equal(dir & "/a.txt", Clipboard.GetText)
                   Assert.Equal(Localize("copied_path"), Ui.Shown.Single)
               End Sub)
    End Sub

    <Fact>
    Public Sub Job10_DoubleClickAndMenuOpenTheItem()
        Ui.Run(Sub()
                   Dim m As Main = Ui.Main
                   Dim dir As String = Ui.Folder("open", "a.txt", "a")
                   Dim f As TreeNode = Ui.Node(dir & "/a.txt")
                   Ui.Opened(0)
                   ' OnNodeMouseDoubleClick is protected, so reflection calls it with a two-click
                   ' left-button event on the file node, raising NodeMouseDoubleClick as a real
                   ' double click would.
                   GetType(TreeView).GetMethod("OnNodeMouseDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(m.tv, {New TreeNodeMouseClickEventArgs(f, MouseButtons.Left, 2, 0, 0)})
                   Assert.Equal({dir & "/a.txt"}, Ui.Opened(1))
                   ' The Run menu item, like the double click, must open only the file's path.
                   Ui.Click(m.tsmiRun)
                   Assert.Equal({dir & "/a.txt"}, Ui.Opened(1))
               End Sub)
    End Sub

    <Fact>
    Public Sub Job12_ReloadTheItemAndTheWholeTree()
        Ui.Run(Sub()
                   Dim m As Main = Ui.Main
                   Dim dir As String = Ui.Folder("reload", "a.txt", "a")
                   Dim n As TreeNode = Ui.Node(dir)
                   ' A second file of 2 bytes is added after the folder was listed; reloading the
                   ' selection must bring the total to 1 + 2 = 3 bytes and two children.
                   File.WriteAllText(dir & "/b.txt", "bb")
                   Ui.Click(m.tsmiReloadSel)
                   Assert.Equal("3 bytes ~ 1tp-test-reload", n.Text)
                   Assert.Equal(2, n.Nodes.Count)
                   Dim before As TreeNode = m.tv.Nodes(0)
                   ' Reloading the whole tree asks with "reload_tree"; answered OK, the root nodes
                   ' are new objects and the selection moves to the first root.
                   Ui.Answer(DialogResult.OK)
                   Ui.Click(m.tsmiReloadTree)
                   Assert.Equal(Localize("reload_tree"), Ui.Shown.Single)
                   Assert.NotSame(before, m.tv.Nodes(0))
                   Assert.Equal(m.tv.Nodes(0).Name, m.tv.SelectedNode.Name)
               End Sub)
    End Sub

    <Fact>
    Public Sub Job13_OptionsPreviewCancelAndSave()
        Ui.Run(Sub()
                   Dim m As Main = Ui.Fresh
                   Dim dir As String = Ui.Folder("options", "a.txt", "a")
                   Ui.Node(dir & "/a.txt").Checked = True
                   Dim previewed As Single
                   Ui.Answer(Sub(f)
                                 Dim o As Options = DirectCast(f, Options)
                                 ' Picking 12 in the size box changes the tree's font while the
                                 ' dialog is still open; bClose then discards it, so the font goes
                                 ' back to 9.
                                 o.cbSize.SelectedIndex = o.cbSize.Items.IndexOf("12")
                                 previewed = m.tv.Font.Size
                                 o.bClose.PerformClick()
                             End Sub)
                   Ui.Press(Keys.F7)
                   Assert.Equal(12.0F, previewed)
                   Assert.Equal(9.0F, m.tv.Font.Size)
                   Try
                       Ui.Answer(Sub(f)
                                     ' Saving with the separator "|" records "pref" twice, then
                                     ' "reload5" answered OK and "save_succ", stores the separator
                                     ' and rewrites existing rows with it.
                                     DirectCast(f, Options).cbSeparator.Text = "|"
                                     DirectCast(f, Options).bSave.PerformClick()
                                 End Sub)
                       Ui.Answer(DialogResult.OK)
                       Ui.Click(m.tsbOpt)
                       Assert.Equal({Localize("pref"), Localize("pref"), Localize("reload5"), Localize("save_succ")}, Ui.Shown)
                       Assert.Equal("|", My.Settings.separator)
                       Assert.Equal(dir & "/a.txt | file | 0 byte", m.lbCRS.Items(1))
                   Finally
                       ' The separator is restored and the tree rebuilt through Me_Load after
                       ' clearing it, so later tests start from rows joined with "~".
                       My.Settings.separator = "~"
                       m.tv.Nodes.Clear()
                       m.Me_Load(m, EventArgs.Empty)
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub Job14_LanguageMenuReloadsTheInterfaceAndOffersTranslation()
        Ui.Run(Sub()
                   Dim m As Main = Ui.Main
                   Try
                       ' Picking Deutsch stores lang; Settings.Reload rereads the saved value, so
                       ' the check passes only if the choice was saved and not merely held in
                       ' memory.
                       Ui.Click(m.tsddbLang.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = "Deutsch"))
                       My.Settings.Reload()
                       Assert.Equal("de", My.Settings.lang)
                       Dim de As New Xml.XmlDocument
                       de.Load(Path.Combine(startPath, "langs", "de.xml"))
                       ' Each interface text is compared with the "text" attribute of the element
                       ' with the same key in langs/de.xml.
                       Assert.Equal(de.DocumentElement("del_1tp").GetAttribute("text"), m.tsbDel.ToolTipText)
                       Assert.Equal(de.DocumentElement("online_help").GetAttribute("text"), m.tsmiHelp.Text)
                       Assert.Equal(de.DocumentElement("fs_right_prompt").GetAttribute("text"), m.lbCRS.Items(0))
                       Assert.True(DirectCast(m.tsddbLang.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = "Deutsch"), ToolStripMenuItem).Checked)
                       Dim title As String = Nothing
                       Ui.Answer(Sub(f)
                                     title = f.Text
                                     f.Close()
                                 End Sub)
                       Ui.Click(m.tsmiAbout)
                       ' The About title is the localized "about" prefix followed by the product
                       ' name.
                       Assert.Equal(de.DocumentElement("about").GetAttribute("text") & "1Tree Pro", title)
                       Ui.Opened(0)
                       ' The last language entry opens the translation page instead of switching,
                       ' and lang stays "de".
                       Ui.Click(m.tsddbLang.DropDownItems(m.tsddbLang.DropDownItems.Count - 1))
                       Assert.Equal({My.Settings.u_translate}, Ui.Opened(1))
                       Assert.Equal("de", My.Settings.lang)
                   Finally
                       ' Switching back to English in Finally, then checking a tooltip, leaves the
                       ' interface in the language other tests expect.
                       Ui.Click(m.tsddbLang.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = "English"))
                   End Try
                   Assert.Equal("Delete the checked items permanently (Shift+Del)", m.tsbDel.ToolTipText)
               End Sub)
    End Sub

    <Fact>
    Public Sub Job15_HelpMenuPagesOpenTheirAddressForTheLanguage()
        Ui.Run(Sub()
                   Dim m As Main = Ui.Main
                   Ui.Opened(0)
                   Dim opened As New List(Of String)
                   ' Each menu item is clicked in turn and must open exactly one address, matching
                   ' the settings in the same order.
                   For Each item As ToolStripItem In {m.tsmiHelp, m.tsmiNew, m.tsmiSupport, m.tsmiHome, m.tsmiCHome, m.tsmiTrans, m.tsmiRecommend, m.tsmiHFB, m.tsmiHTwitter}
                       Ui.Click(item)
                       opened.AddRange(Ui.Opened(1))
                   Next
                   Dim s = My.Settings
                   Assert.Equal({s.u_usage, s.u_updates, s.u_support, s.u_home, s.u_company, s.u_translate, s.u_recommend, s.u_facebook, s.u_twitter}, opened)
                   ' With lang "fr", the company home page uses u_company_fr while the help page
                   ' keeps u_usage, so only some addresses have a French variant.
                   My.Settings.lang = "fr"
                   Try
                       Ui.Click(m.tsmiCHome)
                       Assert.Equal({s.u_company_fr}, Ui.Opened(1))
                       Ui.Click(m.tsmiHelp)
                       Assert.Equal({s.u_usage}, Ui.Opened(1))
                   Finally
                       My.Settings.lang = "en"
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub Job16_CheckLatestVersionAgainstTheServer()
        Ui.Run(Sub()
                   Dim m As Main = Ui.Main
                   Dim www As String = Ui.Folder("www", "ver.txt", "7.1")
                   Dim server As Process = Process.Start(New ProcessStartInfo("python3", "-m http.server 8071 --bind 127.0.0.1 --directory " & www) With {.UseShellExecute = False, .RedirectStandardError = True})
                   Try
                       ' The port is polled up to 50 times, 100 ms apart, so the check waits at
                       ' most about five seconds for the server to accept connections.
                       For i As Integer = 1 To 50
                           Try
                               Using c As New Net.Sockets.TcpClient("127.0.0.1", 8071) : End Using
                               Exit For
                           Catch ex As Net.Sockets.SocketException
                               Threading.Thread.Sleep(100)
                           End Try
                       Next
                       ' A served "7.1", the version About reports, gives "no_new_ver".
                       Ui.Click(m.tsmiCheckVersion)
                       Assert.Equal(Localize("no_new_ver"), Ui.Shown.Last)
                       ' A served "7.2" gives "new_ver_found"; answered OK, it opens the package
                       ' and update addresses and hides the main window.
                       File.WriteAllText(www & "/ver.txt", "7.2")
                       Ui.Opened(0)
                       Ui.Answer(DialogResult.OK)
                       Ui.Click(m.tsmiCheckVersion)
                       Assert.Equal(Localize("new_ver_found"), Ui.Shown.Last)
                       Assert.Equal({My.Settings.u_package, My.Settings.u_updates}, Ui.Opened(2))
                       Assert.False(m.Visible)
                   Finally
                       ' Kill and WaitForExit close the port, so the last check must end in
                       ' "cannot_connect", a blank line and "set_proxy".
                       server.Kill()
                       server.WaitForExit()
                   End Try
                   Ui.Click(Ui.Main.tsmiCheckVersion)
                   Assert.Equal(Localize("cannot_connect") & vbCrLf & vbCrLf & Localize("set_proxy"), Ui.Shown.Last)
               End Sub)
    End Sub

    <Fact>
    Public Sub Job17_AboutShowsVersionAndLicenceAndItsLogosOpenTheHomePages()
        Ui.Run(Sub()
                   Dim m As Main = Ui.Main
                   Dim texts As String() = Nothing
                   Ui.Opened(0)
                   Ui.Answer(Sub(f)
                                 Dim a As About = DirectCast(f, About)
                                 texts = {a.Text, a.lVer.Text, a.lLicensed.Text, a.lLicenseType.Text}
                                 For Each logo As PictureBox In {a.pbProdLogo, a.pbCompLogo}
                                     ' OnClick is protected on Control, so reflection raises each
                                     ' logo's Click; the two clicks together open the company and
                                     ' home pages.
                                     GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(logo, {EventArgs.Empty})
                                 Next
                                 a.Close()
                             End Sub)
                   Ui.Click(m.tsmiAbout)
                   ' With no licence accepted, both licence labels read "Trial version".
                   Assert.Equal({"About 1Tree Pro", "Version 7.1 (build 050)", "Trial version", "Trial version"}, texts)
                   Assert.Equal({My.Settings.u_company, My.Settings.u_home}, Ui.Opened(2))
               End Sub)
    End Sub

    <Fact>
    Public Sub Job18_LicenceMenuPagesAndARefusedKey()
        Ui.Run(Sub()
                   Dim m As Main = Ui.Main
                   Ui.Opened(0)
                   Ui.Click(m.tsmiPurchase)
                   Ui.Click(m.tsmiRetrieve)
                   m.tsslLicense.PerformClick()
                   ' Purchase opens u_key, while Retrieve and the licence link in the status bar
                   ' both open u_order.
                   Assert.Equal({My.Settings.u_key, My.Settings.u_order, My.Settings.u_order}, Ui.Opened(3))
                   ' The first typed key is refused because VerifyLicense answers "ERR_KEY", so
                   ' "error_key" is shown and the prompt asks again; the empty second answer ends
                   ' it.
                   Ui.Type("AAAA-BBBB-CCCC")
                   Ui.Answer(DialogResult.OK)
                   Ui.Type("")
                   Ui.Click(m.tsmiInput)
                   Assert.Equal({Localize("input_key_prompt"), Localize("error_key"), Localize("input_key_prompt")}, Ui.Shown)
                   ' Nothing is stored on refusal: the key setting stays empty and licenseType
                   ' keeps its empty value, since VerifyLicense assigns none of its ByRef outputs.
                   Assert.Equal("", My.Settings.key)
                   Assert.Equal("", licenseType)
               End Sub)
    End Sub

    <Fact>
    Public Sub Job19_AStoredKeyIsVerifiedAtStartAndStaysRefused()
        Ui.Run(Sub()
                   Dim m As Main = Ui.Main
                   ' A stored key makes the Startup handler run VerifyStoredKey on a background
                   ' thread; the 500 ms sleep and Ui.Settle give it time to finish.
                   My.Settings.key = "AAAA-BBBB-CCCC"
                   Try
                       Ui.Startup()
                       Threading.Thread.Sleep(500)
                       Ui.Settle()
                       ' VerifyLicense returns "ERR_KEY", whose length is not below 1, so
                       ' verifiedKey stays False, no licence type is set and tBg keeps running.
                       Assert.False(verifiedKey)
                       Assert.Equal("", licenseType)
                       Assert.True(m.tBg.Enabled)
                   Finally
                       ' The key is cleared in Finally so that later starts do not verify it
                       ' again.
                       My.Settings.key = ""
                   End Try
               End Sub)
    End Sub

End Class
