' Implements the file-browser actions of the Main form. Each node in tv stores a full path in Name
' and a size in Tag. Selecting a folder node fills it with that folder's subfolders and files,
' each labelled by size. DeleteResources, CopyResources and MoveResources work on each path listed
' in lbCRS from index 1 onward. Afterwards they remove nodes and list entries whose paths are
' gone, and rebuild changed folder nodes by clearing them and calling tv_AfterSelect, which only
' fills nodes that have no children. RenameResource renames the selected node's path and then
' updates its label, Name and list entry.
Imports System.IO

Public Class Main
    Partial Private Class SizeSorter
        Implements IComparer
    End Class

    ''' <summary>
    ''' Handlers are attached after InitializeComponent, which creates the controls they refer to.
    ''' tv.AfterSelect is not attached here because tv_AfterSelect binds it through its Handles
    ''' clause.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler ts.ItemClicked, AddressOf ts_ItemClicked
        AddHandler tv.NodeMouseClick, AddressOf tv_NodeMouseClick
        AddHandler tv.NodeMouseDoubleClick, AddressOf tv_NodeMouseDoubleClick
        AddHandler tv.AfterCheck, AddressOf tv_AfterCheck
        ' cmsLeft and cmsRight share one handler, and so do the three dropdown buttons below, so
        ' each shared handler has to work out which control raised the click.
        AddHandler cmsLeft.ItemClicked, AddressOf cms_ItemClicked
        AddHandler tsddbLicense.DropDownItemClicked, AddressOf tsddb_DropDownItemClicked
        AddHandler tsddbHelp.DropDownItemClicked, AddressOf tsddb_DropDownItemClicked
        AddHandler tsddbReload.DropDownItemClicked, AddressOf tsddb_DropDownItemClicked
        AddHandler cmsRight.ItemClicked, AddressOf cms_ItemClicked
        AddHandler tsslLicense.Click, AddressOf tsslLicense_Click
        AddHandler tsddbLang.DropDownItemClicked, AddressOf tsddbLang_DropDownItemClicked
        AddHandler tBg.Tick, AddressOf tBg_Tick
    End Sub

    ''' <summary>
    ''' Runs on a real selection and also when called directly after a change. It puts the node's
    ''' path in the status text. For a folder node that has no children yet, it adds the folder's
    ''' subfolders and files as child nodes. A node that already has children is left alone, so a
    ''' caller that wants a reload must clear Nodes first.
    ''' </summary>
    Private Sub tv_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles tv.AfterSelect
        tsslHL.Text = ML("hl_res") + e.Node.Name
        ' A file path has nothing to list. Only paths that are not files and that pass
        ' CheckExisting go on.
        If FileIO.FileSystem.FileExists(e.Node.Name) = False Then
            If CheckExisting(e.Node) Then
                If e.Node.Nodes.Count <= 0 Then
                    Dim oFS As New IWshRuntimeLibrary.FileSystemObject
                    Dim oD As IWshRuntimeLibrary.Folder
                    Dim n As TreeNode
                    oD = oFS.GetFolder(e.Node.Name)
                    Dim bTS As String = String.Empty
                    Dim bL As String = String.Empty
                    ' Reading the two counts tests access. If the subfolder list or the file list
                    ' cannot be read, the call throws and the method returns before WaitPrompt,
                    ' leaving the node empty.
                    Try
                        Dim t_count As Integer = oD.SubFolders.Count
                    Catch r As System.Exception
                        Exit Sub
                    End Try
                    Try
                        Dim t_count As Integer = oD.Files.Count
                    Catch r2 As Exception
                        Exit Sub
                    End Try
                    ' WaitPrompt is shown while GetFolderSize runs for each subfolder, and
                    ' AfterPrompt closes it once the node is filled.
                    WaitPrompt(ML("computing"), Me, lProgress)
                    For Each F As IWshRuntimeLibrary.Folder In oD.SubFolders
                        ' A subfolder is added only if its full path has at least four characters.
                        ' For example, "C:\a" has exactly four and passes.
                        If F.Path.Length >= 4 Then
                            Dim fSize As Long
                            ' Level > 1 means two or more levels below a root node. At that depth,
                            ' an empty licenseType puts the trial_limit1 text in place of the size
                            ' and records 0, so GetFolderSize is not called there.
                            If e.Node.Level > 1 Then
                                If licenseType.Length < 1 Then
                                    fSize = 0
                                    n = New TreeNode(ML("trial_limit1") + " " + My.Settings.separator + " " + F.Name, 1, 1)
                                Else
                                    fSize = GetFolderSize(F.Path)
                                    n = New TreeNode(IntelligentSize(fSize) + " " + My.Settings.separator + " " + F.Name, 1, 1)
                                End If
                            Else
                                fSize = GetFolderSize(F.Path)
                                n = New TreeNode(IntelligentSize(fSize) + " " + My.Settings.separator + " " + F.Name, 1, 1)
                            End If
                            ' Name holds the full path, which is the key tv.Nodes.Find matches in
                            ' the other methods. For folders, Tag holds the size as a Long.
                            n.Name = F.Path
                            n.Tag = fSize
                            e.Node.Nodes.Add(n)
                        End If
                    Next
                    ' Files use image index 2, while folders above use index 1. The depth and
                    ' licenseType rules here are the same as for folders.
                    For Each F As IWshRuntimeLibrary.File In oD.Files
                        If e.Node.Level > 1 Then
                            If licenseType.Length < 1 Then
                                n = New TreeNode(ML("trial_limit1") + " " + My.Settings.separator + " " + F.Name, 2, 2)
                                bL = "0"
                            Else
                                ' Reading Size can throw. Such a file still gets a node, labelled
                                ' with zero bytes and "0" as its stored size.
                                Try
                                    bTS = IntelligentSize(F.Size)
                                    bL = F.Size.ToString()
                                Catch ie As Exception
                                    bTS = "0" + ML("byte")
                                    bL = "0"
                                End Try
                                n = New TreeNode(bTS + " " + My.Settings.separator + " " + F.Name, 2, 2)
                            End If
                        Else
                            Try
                                bTS = IntelligentSize(F.Size)
                                bL = F.Size.ToString()
                            Catch ie As Exception
                                bTS = "0" + ML("byte")
                                bL = "0"
                            End Try
                            n = New TreeNode(bTS + " " + My.Settings.separator + " " + F.Name, 2, 2)
                        End If
                        ' For files, Tag holds the byte count as a string ("0" when the size is
                        ' hidden or could not be read), whereas folder nodes hold a Long.
                        n.Tag = bL
                        n.Name = F.Path
                        e.Node.Nodes.Add(n)
                    Next
                    e.Node.Expand()
                    AfterPrompt(Me, lProgress)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' When permanently is True, deletions are permanent; otherwise items go to the Recycle Bin. If
    ''' CheckROMResources returns True, nothing is deleted and only the checked sum is refreshed.
    ''' </summary>
    Private Sub DeleteResources(permanently As Boolean)
        If CheckROMResources() = False Then
            If permanently Then
                ' Only Yes continues. No and Cancel both return at once, and they also skip the
                ' UpdateCheckedSum call at the end.
                If MsgBox(ML("del_right"), MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question + MsgBoxStyle.ApplicationModal) <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
            Else
                If MsgBox(ML("rb_right"), MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question + MsgBoxStyle.ApplicationModal) <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
            End If
            Dim isFile As Boolean
            Dim tv_ots() As TreeNode
            Dim sSP As String = String.Empty
            ' Walks lbCRS from its last entry down to index 1, so entry 0 is never treated as a
            ' path. Going backwards keeps the indices of entries not yet visited valid when
            ' RemoveAt drops the current one. For example, with 4 entries, j runs 3, 2, 1.
            For j As Integer = lbCRS.Items.Count - 1 To 1 Step -1
                sSP = GetResFullPath(lbCRS.Items(j).ToString()).Trim()
                isFile = FileIO.FileSystem.FileExists(sSP)
                ' The node is looked up before the delete, while it still matches. Find with True
                ' searches every level by Name.
                tv_ots = tv.Nodes.Find(sSP, True)
                ' Any failure is swallowed. Whether the delete worked is decided afterwards by
                ' checking whether the path still exists.
                Try
                    If isFile = True Then
                        If permanently = True Then
                            FileIO.FileSystem.DeleteFile(sSP, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                        Else
                            FileIO.FileSystem.DeleteFile(sSP, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
                        End If
                    Else
                        If permanently = True Then
                            FileIO.FileSystem.DeleteDirectory(sSP, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                        Else
                            FileIO.FileSystem.DeleteDirectory(sSP, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
                        End If
                    End If
                Catch ef As Exception

                End Try
                ' A file is removed from the tree and the list only once it is really gone. A file
                ' that is still there keeps both its node and its entry.
                If isFile = True Then
                    If FileIO.FileSystem.FileExists(sSP) = False Then
                        If tv_ots.Length > 0 Then
                            tv_ots(0).Remove()
                        End If
                        lbCRS.Items.RemoveAt(j)
                    End If
                Else
                    ' A folder that still exists was only partly deleted. Its node and list entry
                    ' stay, and the node is rebuilt so it lists only what remains.
                    If FileIO.FileSystem.DirectoryExists(sSP) = True Then
                        If tv_ots.Length > 0 Then
                            tv_ots(0).Nodes.Clear()
                            tv_AfterSelect(Me, New TreeViewEventArgs(tv_ots(0)))
                        End If
                    Else
                        If tv_ots.Length > 0 Then
                            tv_ots(0).Remove()
                        End If
                        lbCRS.Items.RemoveAt(j)
                    End If
                End If
            Next
        End If
        UpdateCheckedSum()
    End Sub

    ''' <summary>
    ''' Copies every listed path into a folder the user picks. Copying leaves the sources in place,
    ''' so there is no CheckROMResources check and no list entry is removed.
    ''' </summary>
    Private Sub CopyResources()
        Dim fd As New FolderBrowserDialog()
        fd.Description = ML("copy_res1") 'Select folder(s) for copying!"
        fd.ShowDialog()
        ' The dialog's result is not checked; only an empty SelectedPath stops the copy.
        If fd.SelectedPath.Length >= 1 Then
            Dim sSP As String = String.Empty
            'Deny copy parents item copied to sub childs
            For Each r_item In lbCRS.Items
                ' The entry whose text matches fs_right_prompt is skipped, since it is not a path.
                If r_item.ToString() <> ML("fs_right_prompt") Then
                    sSP = GetResFullPath(r_item.ToString()).Trim()
                    ' This blocks copying a folder into its own subtree. For example, "c:\a\b"
                    ' starts with "c:\a\". The comparison is lowercased to match paths regardless of
                    ' case.
                    If fd.SelectedPath.ToLower().StartsWith(sSP.ToLower() + "\") Then
                        MsgBox(ML("cannot_copy") + vbCrLf + sSP + " -> " + fd.SelectedPath, MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal)
                        Exit Sub
                    End If
                End If
            Next
            ' Visits the same entries as the check above, from the last one down to index 1,
            ' without removing any.
            For s As Integer = lbCRS.Items.Count - 1 To 1 Step -1
                sSP = GetResFullPath(lbCRS.Items(s).ToString()).Trim()
                Try
                    If FileIO.FileSystem.FileExists(sSP) = True Then
                        Dim fT As New FileInfo(sSP)
                        ' A copy into the file's own folder would clash with the original. It is
                        ' named "1TP Copy i - " plus the file name, using the first free i from 0
                        ' to 1000. For example, if "1TP Copy 0 - a.txt" exists, "1TP Copy 1 -
                        ' a.txt" is used. If all 1001 names are taken, nothing is copied.
                        If fd.SelectedPath.ToLower() = fT.DirectoryName.ToLower() Then
                            For i As Integer = 0 To 1000 'limit number
                                If FileIO.FileSystem.FileExists(fd.SelectedPath + "\" + "1TP Copy " + CType(i, String) + " - " + fT.Name) = False Then
                                    FileIO.FileSystem.CopyFile(sSP, fd.SelectedPath + "\" + "1TP Copy " + CType(i, String) + " - " + fT.Name, FileIO.UIOption.AllDialogs)
                                    Exit For
                                End If
                            Next
                        Else
                            ' In any other folder the original name is kept. If a file of that
                            ' name already exists there, the FileIO dialogs requested by
                            ' AllDialogs deal with it.
                            FileIO.FileSystem.CopyFile(sSP, fd.SelectedPath + "\" + fT.Name, FileIO.UIOption.AllDialogs)
                        End If
                    Else
                        Dim fT2 As New DirectoryInfo(sSP)
                        ' Same naming rule for folders, applied when the target is the folder's
                        ' own parent, e.g. copying "C:\a\b" into "C:\a" yields "C:\a\1TP Copy 0 -
                        ' b".
                        If fd.SelectedPath.ToLower() = fT2.Parent.FullName.ToLower() Then
                            For i As Integer = 0 To 1000 'limit number of folders copied to parents folder.
                                If FileIO.FileSystem.DirectoryExists(fd.SelectedPath + "\" + "1TP Copy " + CType(i, String) + " - " + fT2.Name) = False Then
                                    FileIO.FileSystem.CopyDirectory(sSP, fd.SelectedPath + "\" + "1TP Copy " + CType(i, String) + " - " + fT2.Name, FileIO.UIOption.AllDialogs)
                                    Exit For
                                End If
                            Next
                        Else
                            FileIO.FileSystem.CopyDirectory(sSP, fd.SelectedPath + "\" + fT2.Name, FileIO.UIOption.AllDialogs)
                        End If
                    End If
                Catch ef As Exception

                End Try
            Next
            ' The target folder's node is rebuilt so it shows the new items, unless the target is
            ' on a CD-ROM drive.
            Dim oFS As New IWshRuntimeLibrary.FileSystemObject
            Dim filE As IWshRuntimeLibrary.Folder = oFS.GetFolder(fd.SelectedPath)
            If filE.Drive.DriveType <> IWshRuntimeLibrary.DriveTypeConst.CDRom Then
                Dim tv_ots() As TreeNode
                ' If no node has the chosen path as its Name, nothing is refreshed.
                tv_ots = tv.Nodes.Find(fd.SelectedPath, True)
                If tv_ots.Length > 0 Then
                    tv_ots(0).Nodes.Clear()
                    tv_AfterSelect(Me, New TreeViewEventArgs(tv_ots(0)))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves every listed path into a folder the user picks. Afterwards it updates the tree and
    ''' lbCRS the same way DeleteResources does.
    ''' </summary>
    Private Sub MoveResources()
        If CheckROMResources() = False Then
            Dim fd As New FolderBrowserDialog()
            fd.Description = ML("move_res1") 'Select folder to move checked resource(s) to!"
            fd.ShowDialog()
            If fd.SelectedPath.Length >= 1 Then
                Dim sSP As String = String.Empty
                For Each r_item In lbCRS.Items
                    If r_item.ToString() <> ML("fs_right_prompt") Then
                        sSP = GetResFullPath(r_item.ToString()).Trim()
                        ' Same subtree check as CopyResources. For example, moving "C:\a" into
                        ' "C:\a\b" is refused before anything is moved.
                        If fd.SelectedPath.ToLower().StartsWith(sSP.ToLower() + "\") Then
                            MsgBox(ML("cannot_move") + vbCrLf + sSP + " -> " + fd.SelectedPath, MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal)
                            UpdateCheckedSum()
                            Exit Sub
                        End If
                    End If
                Next
                ' Walks backwards from the last entry to index 1 for the same reason as in
                ' DeleteResources: RemoveAt below must not shift entries that have not been
                ' visited yet.
                For m As Integer = lbCRS.Items.Count - 1 To 1 Step -1
                    sSP = GetResFullPath(lbCRS.Items(m).ToString()).Trim()
                    Dim isFile As Boolean = FileIO.FileSystem.FileExists(sSP)
                    Dim tv_ots() As TreeNode
                    tv_ots = tv.Nodes.Find(sSP, True)
                    Try
                        If isFile = True Then
                            Dim fT As New FileInfo(sSP)
                            ' Moving an item into the folder it is already in is refused, and that
                            ' ends the whole run. Entries at higher indices were handled first and
                            ' stay moved; lower ones are never tried.
                            If fd.SelectedPath.ToLower() = fT.DirectoryName.ToLower() Then
                                MsgBox(ML("cannot_move2") + vbCrLf + sSP + " -> " + fd.SelectedPath, MsgBoxStyle.OkOnly + MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal)
                                UpdateCheckedSum()
                                Exit Sub
                            Else
                                FileIO.FileSystem.MoveFile(sSP, fd.SelectedPath + "\" + fT.Name, FileIO.UIOption.AllDialogs)
                            End If
                        Else
                            Dim fT As New DirectoryInfo(sSP)
                            If fd.SelectedPath.ToLower() = fT.Parent.FullName.ToLower() Then
                                MsgBox(ML("cannot_move2") + vbCrLf + sSP + " -> " + fd.SelectedPath, MsgBoxStyle.OkOnly + MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal)
                                UpdateCheckedSum()
                                Exit Sub
                            Else
                                FileIO.FileSystem.MoveDirectory(sSP, fd.SelectedPath + "\" + fT.Name, FileIO.UIOption.AllDialogs)
                            End If
                        End If
                    Catch ef As Exception

                    End Try
                    ' As in DeleteResources, a source that is gone is removed from the tree and
                    ' the list. A folder that is still there, for example after a partial move, is
                    ' rebuilt.
                    If isFile = True Then
                        If FileIO.FileSystem.FileExists(sSP) = False Then
                            If tv_ots.Length > 0 Then
                                tv_ots(0).Remove()
                            End If
                            lbCRS.Items.RemoveAt(m)
                        End If
                    Else
                        If FileIO.FileSystem.DirectoryExists(sSP) = True Then
                            If tv_ots.Length > 0 Then
                                tv_ots(0).Nodes.Clear()
                                tv_AfterSelect(Me, New TreeViewEventArgs(tv_ots(0)))
                            End If
                        Else
                            If tv_ots.Length > 0 Then
                                tv_ots(0).Remove()
                            End If
                            lbCRS.Items.RemoveAt(m)
                        End If
                    End If
                Next
                ' The target folder's node is rebuilt unless the target is on a CD-ROM drive,
                ' matching CopyResources.
                Dim oFS As New IWshRuntimeLibrary.FileSystemObject
                Dim filE As IWshRuntimeLibrary.Folder = oFS.GetFolder(fd.SelectedPath)
                If filE.Drive.DriveType <> IWshRuntimeLibrary.DriveTypeConst.CDRom Then
                    Dim tv_ots() As TreeNode
                    tv_ots = tv.Nodes.Find(fd.SelectedPath, True)
                    If tv_ots.Length > 0 Then
                        tv_ots(0).Nodes.Clear()
                        tv_AfterSelect(Me, New TreeViewEventArgs(tv_ots(0)))
                    End If
                End If
            End If
        End If
        ' Every exit from this method refreshes the checked sum: the early returns above call
        ' UpdateCheckedSum themselves.
        UpdateCheckedSum()
    End Sub

    ''' <summary>
    ''' Renames the path of tv.SelectedNode, then updates that node and its lbCRS entry to match.
    ''' </summary>
    Private Sub RenameResource()
        ' Root nodes (Level 0) are refused with the rename_drive message.
        If tv.SelectedNode.Level = 0 Then
            MsgBox(ML("rename_drive"), MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal)
        Else
            If CheckExisting(tv.SelectedNode) Then
                If FileIO.FileSystem.FileExists(tv.SelectedNode.Name) Then
                    Dim oFS As New IWshRuntimeLibrary.FileSystemObject
                    Dim filE As IWshRuntimeLibrary.File = oFS.GetFile(tv.SelectedNode.Name)
                    ' Items on a CD-ROM drive are refused before the user is asked for a new name.
                    If filE.Drive.DriveType = IWshRuntimeLibrary.DriveTypeConst.CDRom Then
                        MsgBox(ML("rom") + vbCrLf + tv.SelectedNode.Name, MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal)
                        Exit Sub
                    End If
                ElseIf FileIO.FileSystem.DirectoryExists(tv.SelectedNode.Name) Then
                    Dim oFS As New IWshRuntimeLibrary.FileSystemObject
                    Dim filE As IWshRuntimeLibrary.Folder = oFS.GetFolder(tv.SelectedNode.Name)
                    If filE.Drive.DriveType = IWshRuntimeLibrary.DriveTypeConst.CDRom Then
                        MsgBox(ML("rom") + vbCrLf + tv.SelectedNode.Name, MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal)
                        Exit Sub
                    End If
                End If
                Dim f_name As String = String.Empty
                Dim t_name As String = String.Empty
                Dim f_path As String = String.Empty
                ' f_name is the last part of the path and f_path is its parent folder. For the
                ' folder "C:\a\b" these are "b" and "C:\a".
                If FileIO.FileSystem.FileExists(tv.SelectedNode.Name) Then
                    Dim f_info As New FileInfo(tv.SelectedNode.Name)
                    f_name = f_info.Name
                    f_path = f_info.DirectoryName
                ElseIf FileIO.FileSystem.DirectoryExists(tv.SelectedNode.Name) Then
                    Dim f_info As New DirectoryInfo(tv.SelectedNode.Name)
                    f_name = f_info.Name
                    f_path = f_info.Parent.FullName
                End If
                ' Adds a trailing backslash when missing, so "C:\a" becomes "C:\a\", while a root
                ' parent such as "C:\" keeps its single one. This way f_path + t_name forms the
                ' new full path.
                If Microsoft.VisualBasic.Right(f_path, 1) <> "\" Then
                    f_path += "\"
                End If
                ' Keeps asking until the name is acceptable. A blank answer, which includes Cancel
                ' because InputBox then returns an empty string, leaves the method. So does a name
                ' equal to the old one ignoring case, which means a change of letter case alone
                ' counts as no change. A name containing any of \ / : * ? " | < > shows
                ' invalid_char1 and asks again.
                While True
                    t_name = InputBox(ML("rename_res2"), , f_name).Trim
                    If t_name.ToLower() <> f_name.ToLower() AndAlso t_name.Length >= 1 Then
                        If t_name.Contains("\") = False Then
                            If t_name.Contains("/") = False Then
                                If t_name.Contains(":") = False Then
                                    If t_name.Contains("*") = False Then
                                        If t_name.Contains("?") = False Then
                                            If t_name.Contains("""") = False Then
                                                If t_name.Contains("|") = False Then
                                                    If t_name.Contains("<") = False Then
                                                        If t_name.Contains(">") = False Then
                                                            Exit While
                                                        Else
                                                            MsgBox(ML("invalid_char1"), MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal)
                                                        End If
                                                    Else
                                                        MsgBox(ML("invalid_char1"), MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal)
                                                    End If
                                                Else
                                                    MsgBox(ML("invalid_char1"), MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal)
                                                End If
                                            Else
                                                MsgBox(ML("invalid_char1"), MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal)
                                            End If
                                        Else
                                            MsgBox(ML("invalid_char1"), MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal)
                                        End If
                                    Else
                                        MsgBox(ML("invalid_char1"), MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal)
                                    End If
                                Else
                                    MsgBox(ML("invalid_char1"), MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal)
                                End If
                            Else
                                MsgBox(ML("invalid_char1"), MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal)
                            End If
                        Else
                            MsgBox(ML("invalid_char1"), MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal)
                        End If
                    Else
                        Exit Sub
                    End If
                End While
                ' Success requires both that Rename did not throw and that the new path now exists
                ' as a file or folder.
                Dim renameFailed As Boolean = False
                Try
                    Microsoft.VisualBasic.Rename(tv.SelectedNode.Name, f_path + t_name)
                Catch e As Exception
                    renameFailed = True
                End Try
                If renameFailed = False AndAlso (FileIO.FileSystem.DirectoryExists(f_path + t_name) = True OrElse FileIO.FileSystem.FileExists(f_path + t_name) = True) Then
                    ' renamed completely, update everything here
                    Dim rn As Integer = lbCRS.Items.Count - 1
                    Dim sSP As String = String.Empty
                    For j As Integer = 1 To rn
                        sSP = GetResFullPath(lbCRS.Items(j).ToString()).Trim()
                        If sSP = tv.SelectedNode.Name Then
                            lbCRS.Items(j) = lbCRS.Items(j).ToString.Replace(tv.SelectedNode.Name, f_path + t_name)
                            Exit For
                        End If
                    Next
                    ' Only the old name at the end of the label is replaced; the size before it stays.
                    tv.SelectedNode.Text = Microsoft.VisualBasic.Left(tv.SelectedNode.Text, tv.SelectedNode.Text.Length - f_name.Length) + t_name
                    ' Name is changed last because the steps above still compare against the old
                    ' path.
                    tv.SelectedNode.Name = f_path + t_name
                Else
                    MsgBox(ML("cannot_rename"), MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal)
                End If
                ' The child nodes of a renamed folder still hold Names under the old path.
                ' Clearing them and calling tv_AfterSelect rebuilds them under the new path.
                If FileIO.FileSystem.DirectoryExists(f_path + t_name) = True Then
                    tv.SelectedNode.Nodes.Clear()
                    tv_AfterSelect(Me, New TreeViewEventArgs(tv.SelectedNode))
                End If
            End If
        End If
    End Sub
End Class
