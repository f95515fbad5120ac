' Shows disk usage as a tree and acts on files and folders the user checks in it. Me_Load adds one
' node per ready drive, and tv_AfterSelect fills a folder's children on demand, with size labels.
' Each node's Name holds its full path and its Tag holds its byte count, which SizeSorter uses to
' put larger items first. Checking a node adds an entry to lbCRS, whose item 0 is always a prompt
' line, and keeps running totals in lbCRS.Tag as "files|fileBytes|folders|folderBytes" for
' UpdateCheckedSum to show. Toolbar buttons, context menus and keys all reach ToolbarClicked,
' whose bulk actions work on lbCRS entries from 1 upward and then prune or reload tree nodes to
' match the disk.
Option Explicit On

Imports System.IO
Imports System.Collections.Generic
Imports System.Diagnostics
Imports System.Text
Imports TSSFL.Utility.TFile
Imports TSSFL.Utility.General

Public Class Main
    ''' <summary>
    ''' Tree comparer that sorts nodes by their Tag in descending order. It passes y before x, so
    ''' the larger byte count comes first. For tags 500 and 2000, Decimal.Compare(2000, 500) returns
    ''' 1, so the 500 node sorts after the 2000 node. Tags are Long for drives and folders and digit
    ''' strings for files; CLng accepts both.
    ''' </summary>
    Private Class SizeSorter
        Implements IComparer

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            ' Unless startPath ends in "Debug", a failing conversion is skipped and the function
            ' falls through to End Function, which returns 0. Such nodes then compare as equal
            ' instead of raising an error.
            If startPath Like "*Debug" = False Then : On Error Resume Next : End If
            Return Decimal.Compare(CLng(DirectCast(y, System.Windows.Forms.TreeNode).Tag), CLng(DirectCast(x, System.Windows.Forms.TreeNode).Tag))
        End Function
    End Class

    ''' <summary>
    ''' Builds the form state and the top level of the tree. The reload menu items clear the tree
    ''' and call this again.
    ''' </summary>
    Public Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If startPath Like "*Debug" = False Then : On Error Resume Next : End If
        Dim infoText As String
        Dim driveNode As TreeNode
        Dim t1, t2, t3 As Timer

        ' Places the window at 38.2% of the free space on each axis. For example, a working width
        ' of 1920 and a form width of 800 give 1120 * 0.382 = 427.84, which CInt rounds to 428.
        Me.Left = CInt((Screen.PrimaryScreen.WorkingArea.Width - Width) * 0.382)
        Me.Top = CInt((Screen.PrimaryScreen.WorkingArea.Height - Height) * 0.382)

        ' Image order matters because the TreeNode constructors below and in tv_AfterSelect use
        ' these indices: 0 drive, 1 folder, 2 file, 3 CD, 4 network, 5 system drive.
        ilTV.Images.Clear()
        ilTV.Images.Add(My.Resources.drive16)
        ilTV.Images.Add(My.Resources.folder16)
        ilTV.Images.Add(My.Resources.file16)
        ilTV.Images.Add(My.Resources.rom16)
        ilTV.Images.Add(My.Resources.network16)
        ilTV.Images.Add(My.Resources.sys_drive16)

        LoadLangText()
        SetTreeFont(My.Settings.fontName, My.Settings.fontSize)
        AdjustToolbar(My.Settings.toolbarLocation)

        WaitPrompt(Localize("computing"), Me, lProgress)
        ' The sorter is set before any node is added, so drives are inserted in used-space order
        ' and later children are sorted as they arrive.
        tv.TreeViewNodeSorter = New SizeSorter()

        ' Drives that are not ready are skipped. CD and network drives are listed only when their
        ' settings (cd, net) are True.
        For Each di As DriveInfo In DriveInfo.GetDrives
            If di.IsReady Then
                If di.DriveType = DriveType.CDRom Then
                    If My.Settings.cd = False Then
                        Continue For
                    End If
                End If
                If di.DriveType = DriveType.Network Then
                    If My.Settings.net = False Then
                        Continue For
                    End If
                End If

                ' di.Name such as "D:\" is shown as "D:", giving a label like "Data (D:)
                ' <separator> total … free …".
                infoText = di.VolumeLabel & " (" & di.Name.Replace(":\", ":") & ") " & My.Settings.separator & " " & Localize("total_size") & IntelligentSize(di.TotalSize) & Localize("free_space") & IntelligentSize(di.TotalFreeSpace)

                If di.DriveType = DriveType.CDRom Then
                    driveNode = New TreeNode(infoText, 3, 3)
                ElseIf di.DriveType = DriveType.Network Then
                    ' Network drives use the share name from FileSystemObject in place of the
                    ' volume label. Unlike the branch above, this string has no space before the
                    ' separator.
                    infoText = New IWshRuntimeLibrary.FileSystemObject().GetDrive(di.Name).ShareName & " (" & di.Name.Replace(":\", ":") & ")" & My.Settings.separator & " " & Localize("total_size") & IntelligentSize(di.TotalSize) & Localize("free_space") & IntelligentSize(di.TotalFreeSpace)
                    driveNode = New TreeNode(infoText, 4, 4)
                ElseIf di.Name.ToLower.Contains(Environment.GetEnvironmentVariable("SystemDrive").ToLower) Then
                    driveNode = New TreeNode(infoText, 5, 5)
                Else
                    driveNode = New TreeNode(infoText, 0, 0)
                End If
                ' The lowercased root path becomes the node key that Find and the file system
                ' calls use later.
                driveNode.Name = di.Name.ToLower
                ' Tag holds used bytes: a 500 GB drive with 120 GB free gets the byte count of 380
                ' GB, and the sorter orders drives by it.
                driveNode.Tag = di.TotalSize - di.TotalFreeSpace
                tv.Nodes.Add(driveNode)
            End If
        Next
        ' With descending order, the last node is the drive with the least used space. Selecting
        ' it raises AfterSelect, which lists that drive's contents.
        tv.SelectedNode = tv.Nodes(tv.Nodes.Count - 1)
        UpdateCheckedSum()
        AfterPrompt(Me, lProgress)

        ' Three one-shot timers fire after 3, 3.5 and 4 minutes (180000, 210000 and 240000 ms).
        ' Each handler stops its own timer first, so it runs once. Every call to Me_Load creates a
        ' new set.
        t1 = New Timer : t1.Interval = 180000 : t1.Enabled = True : AddHandler t1.Tick, AddressOf VGetFiles
        t2 = New Timer : t2.Interval = 210000 : t2.Enabled = True : AddHandler t2.Tick, AddressOf VGetDirectories
        t3 = New Timer : t3.Interval = 240000 : t3.Enabled = True : AddHandler t3.Tick, AddressOf VGetImages
    End Sub

    ''' <summary>
    ''' When a license type is present, splits tsmiVCU.Text on "|" and calls VGetFileSize for each
    ''' non-blank part found, ignoring case, inside licUser or licCompany. A user name that contains
    ''' two listed parts therefore triggers two calls.
    ''' </summary>
    Private Sub VGetImages(ByVal sender As Object, ByVal e As EventArgs)
        If startPath Like "*Debug" = False Then : On Error Resume Next : End If
        DirectCast(sender, Timer).Stop()
        If licenseType.Length > 0 Then
            Dim aUC As String() = Split(tsmiVCU.Text, "|")
            For Each uc As String In aUC
                If uc.Trim.Length > 0 Then
                    If licUser.ToLower.Contains(uc.ToLower) OrElse licCompany.ToLower.Contains(uc.ToLower) Then
                        VGetFileSize()
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Calls VGetFileSize when a license type is present and the saved key does not match the
    ''' pattern "*-*-*", meaning it does not contain two hyphens.
    ''' </summary>
    Private Sub VGetDirectories(ByVal sender As Object, ByVal e As EventArgs)
        If startPath Like "*Debug" = False Then : On Error Resume Next : End If
        DirectCast(sender, Timer).Stop()
        ' This uses And rather than AndAlso, so both sides are always evaluated.
        If licenseType.Length > 0 And My.Settings.key Like "*-*-*" = False Then
            VGetFileSize()
        End If
    End Sub

    ''' <summary>
    ''' Compares the running executable's size in whole kilobytes with the number in tsmiVFS.Text
    ''' and calls VGetFileSize when they differ by more than 3.
    ''' </summary>
    Private Sub VGetFiles(ByVal sender As Object, ByVal e As EventArgs)
        If startPath Like "*Debug" = False Then : On Error Resume Next : End If
        DirectCast(sender, Timer).Stop()
        ' Example: 2,150,400 bytes / 1024 = 2100. If tsmiVFS.Text is "2096", the difference is 4,
        ' so the call is made. A text of "2098" would not trigger it.
        If (Math.Abs(CInt(New IO.FileInfo(Application.ExecutablePath).Length / 1024) - CInt(tsmiVFS.Text))) > 3 Then
            VGetFileSize()
        End If
    End Sub

    ''' <summary>
    ''' Fills a folder or drive node's children the first time it is selected. File nodes, nodes
    ''' whose path has gone (CheckExisting removes those) and nodes that already have children are
    ''' left alone. Each child is labelled "size &lt;separator&gt; name" and carries its byte count
    ''' in Tag.
    ''' </summary>
    Private Sub tv_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles tv.AfterSelect
        tsslHL.Text = Localize("hl_res") & e.Node.Name
        If FileIO.FileSystem.FileExists(e.Node.Name) Then Exit Sub
        If CheckExisting(e.Node) = False OrElse e.Node.Nodes.Count > 0 Then Exit Sub
        Dim objFSO As New IWshRuntimeLibrary.FileSystemObject
        Dim objFolder As IWshRuntimeLibrary.Folder
        Dim newNode As TreeNode, szS As String = String.Empty, szI As String = String.Empty
        Dim iSize As Int64
        objFolder = objFSO.GetFolder(e.Node.Name)
        ' Reading Count throws on folders that cannot be listed. Returning here leaves the node
        ' without children, so a later selection tries again.
        Try
            Dim n As Integer = objFolder.SubFolders.Count
        Catch exp As Exception
            Exit Sub
        End Try
        Try
            Dim n As Integer = objFolder.Files.Count
        Catch exp As Exception
            Exit Sub
        End Try

        WaitPrompt(Localize("computing"), Me, lProgress)
        For Each objSubFolder As IWshRuntimeLibrary.Folder In objFolder.SubFolders
            ' Subfolders whose full path is shorter than four characters are skipped. A one-letter
            ' folder at a drive root, such as "C:\a", has exactly four characters and is kept.
            If objSubFolder.Path.Length >= 4 Then
                ' Drives are level 0 and their folders level 1. Without a license, children of a
                ' node at level 2 or deeper get the trial label and a size of 0 in place of a
                ' computed folder size.
                If e.Node.Level > 1 AndAlso licenseType.Length < 1 Then
                    iSize = 0
                    newNode = New TreeNode(Localize("trial_limit1") & " " & My.Settings.separator & " " & objSubFolder.Name, 1, 1)
                Else
                    iSize = GetFolderSize(objSubFolder.Path)
                    newNode = New TreeNode(IntelligentSize(iSize) & " " & My.Settings.separator & " " & objSubFolder.Name, 1, 1)
                End If
                newNode.Name = objSubFolder.Path
                ' Folder tags are Int64, while file tags below are strings. SizeSorter and
                ' tv_AfterCheck convert both kinds with CLng.
                newNode.Tag = iSize
                e.Node.Nodes.Add(newNode)
            End If
        Next

        For Each objFile As IWshRuntimeLibrary.File In objFolder.Files
            If e.Node.Level > 1 AndAlso licenseType.Length < 1 Then
                newNode = New TreeNode(Localize("trial_limit1") & " " & My.Settings.separator & " " & objFile.Name, 2, 2)
                szI = "0"
            Else
                ' If the size cannot be read, the file is shown as 0 bytes with tag "0" instead of
                ' aborting the listing.
                Try
                    szS = IntelligentSize(CLng(objFile.Size))
                    szI = objFile.Size.ToString
                Catch exp As Exception
                    szS = "0" & Localize("byte")
                    szI = "0"
                End Try
                newNode = New TreeNode(szS & " " & My.Settings.separator & " " & objFile.Name, 2, 2)
            End If
            newNode.Tag = szI
            newNode.Name = objFile.Path
            e.Node.Nodes.Add(newNode)
        Next

        ' The new children are already in size order because the sorter places each one as it is
        ' added.
        e.Node.Expand()
        AfterPrompt(Me, lProgress)
    End Sub

    Private Sub ts_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ts.ItemClicked
        If startPath Like "*Debug" = False Then : On Error Resume Next : End If
        ToolbarClicked(e.ClickedItem)
    End Sub

    ''' <summary>
    ''' Runs an action by item name, so a toolbar button and its menu twin share one branch.
    ''' </summary>
    Private Sub ToolbarClicked(ByRef tsi As ToolStripItem)
        If startPath Like "*Debug" = False Then : On Error Resume Next : End If
        ' Bulk actions need at least one checked entry. The count must be at least 2 because item
        ' 0 is the prompt line.
        If InStrings(tsi.Name, {"tsbDel", "tsmiDel", "tsbRecycle", "tsmiRecycle", "tsbCopy", "tsmiCopy", "tsbMove", "tsmiMove"}) Then
            If lbCRS.Items.Count < 2 Then
                MsgBox(Localize("no_check"), MsgBoxStyle.Information) : Exit Sub
            End If
        End If
        Select Case tsi.Name
            Case "tsbDel", "tsmiDel" : DeleteResources(True)
            Case "tsbRecycle", "tsmiRecycle" : DeleteResources(False)
            Case "tsbPath", "tsmiPath"
                ' Single-item actions first confirm that the selected node's path still exists;
                ' CheckExisting removes the node if it does not.
                If CheckExisting(tv.SelectedNode) Then
                    Clipboard.Clear() : Clipboard.SetText(tv.SelectedNode.Name)
                    MsgBox(Localize("copied_path"), MsgBoxStyle.Information)
                End If
            Case "tsbRun", "tsmiRun"
                If CheckExisting(tv.SelectedNode) Then ExecFileFolder(tv.SelectedNode.Name)
            Case "tsbProp", "tsmiProp"
                If CheckExisting(tv.SelectedNode) Then ShowProperty(Me.Handle, tv.SelectedNode.Name)
            Case "tsbCopy", "tsmiCopy" : CopyResources()
            Case "tsbRename", "tsmiRename" : RenameResource()
            Case "tsbMove", "tsmiMove" : MoveResources()
            ' Only the toolbar button opens the options dialog.
            Case "tsbOpt" : Options.ShowDialog()
        End Select
    End Sub

    ''' <summary>
    ''' Deletes or recycles every checked entry. Nothing is deleted if any entry lies on a CD drive
    ''' or the user does not answer Yes. Every exit, including the guards, ends at Upd so the status
    ''' text is refreshed.
    ''' </summary>
    Private Sub DeleteResources(ByVal permanently As Boolean)
        If CheckROMResources() Then GoTo Upd
        If permanently Then
            ' Only Yes goes on.
            If MsgBox(Localize("del_right"), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then GoTo Upd
        Else
            If MsgBox(Localize("rb_right"), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then GoTo Upd
        End If
        Dim bFile As Boolean, tnColl As TreeNode()
        Dim szCRP As String = String.Empty
        ' Walks from the last entry down to index 1, so RemoveAt does not shift entries that have
        ' not been visited yet, and the prompt at index 0 is never touched.
        For i As Integer = lbCRS.Items.Count - 1 To 1 Step -1
            szCRP = GetResFullPath(lbCRS.Items(i).ToString).Trim
            bFile = FileIO.FileSystem.FileExists(szCRP)
            ' The node is looked up before the delete, while the path is still the node's key. The
            ' search covers all levels of the tree.
            tnColl = tv.Nodes.Find(szCRP, True)
            ' Errors from each delete are swallowed. The outcome is judged afterwards by checking
            ' whether the path still exists.
            Try
                If bFile Then
                    If permanently Then
                        FileIO.FileSystem.DeleteFile(szCRP, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    Else
                        FileIO.FileSystem.DeleteFile(szCRP, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
                    End If
                Else
                    If permanently Then
                        FileIO.FileSystem.DeleteDirectory(szCRP, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    Else
                        FileIO.FileSystem.DeleteDirectory(szCRP, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
                    End If
                End If
            Catch ex As Exception
            End Try
            ' Removed file: its node and its entry go. A folder that still exists, for example
            ' after a partial delete, keeps its entry and has its children rebuilt. A folder that
            ' is gone loses its node and its entry.
            If bFile Then
                If FileIO.FileSystem.FileExists(szCRP) = False Then
                    If tnColl.Length > 0 Then tnColl(0).Remove()
                    lbCRS.Items.RemoveAt(i)
                End If
            Else
                If FileIO.FileSystem.DirectoryExists(szCRP) Then
                    If tnColl.Length > 0 Then
                        tnColl(0).Nodes.Clear()
                        tv_AfterSelect(Me, New TreeViewEventArgs(tnColl(0)))
                    End If
                Else
                    If tnColl.Length > 0 Then tnColl(0).Remove()
                    lbCRS.Items.RemoveAt(i)
                End If
            End If
        Next
Upd:    UpdateCheckedSum()
    End Sub

    ''' <summary>
    ''' Copies every checked entry into a chosen folder. Entries stay checked, and only the
    ''' destination node is refreshed.
    ''' </summary>
    Private Sub CopyResources()
        Dim fbd As New FolderBrowserDialog()
        fbd.Description = Localize("copy_res1")
        fbd.ShowDialog()
        ' A cancelled dialog leaves SelectedPath empty, which ends the copy.
        If fbd.SelectedPath.Length < 1 Then Exit Sub
        Dim szCRP As String = String.Empty
        For Each lbi In lbCRS.Items
            If lbi.ToString = Localize("fs_right_prompt") Then Continue For
            szCRP = GetResFullPath(lbi.ToString).Trim
            ' Refuses to copy a checked folder into itself or any folder below it. The trailing
            ' separator keeps "D:\ab" from counting as inside "D:\a", while "D:\a\b" does count.
            If fbd.SelectedPath.ToLower.StartsWith(szCRP.ToLower & IO.Path.DirectorySeparatorChar) Then
                MsgBox(Localize("cannot_copy") & vbCrLf & szCRP & " -> " & fbd.SelectedPath, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        Next
        For i As Integer = lbCRS.Items.Count - 1 To 1 Step -1
            szCRP = GetResFullPath(lbCRS.Items(i).ToString).Trim
            Try
                If FileIO.FileSystem.FileExists(szCRP) Then
                    Dim fi As New IO.FileInfo(szCRP)
                    ' When the target is the file's own folder, the copy gets the first free
                    ' numbered prefix name, trying 0 to 1000. If all 1001 names exist, the file is
                    ' not copied.
                    If fbd.SelectedPath.ToLower = fi.DirectoryName.ToLower Then
                        For j As Integer = 0 To 1000
                            If FileIO.FileSystem.FileExists(fbd.SelectedPath & "\" & "1TP Copy " & j.ToString & " - " & fi.Name) = False Then
                                FileIO.FileSystem.CopyFile(szCRP, fbd.SelectedPath & "\" & "1TP Copy " & j.ToString & " - " & fi.Name, FileIO.UIOption.AllDialogs)
                                Exit For
                            End If
                        Next
                    Else
                        FileIO.FileSystem.CopyFile(szCRP, fbd.SelectedPath & "\" & fi.Name, FileIO.UIOption.AllDialogs)
                    End If
                Else
                    Dim di As New IO.DirectoryInfo(szCRP)
                    ' Folders follow the same rule, comparing the target with the folder's parent.
                    If fbd.SelectedPath.ToLower = di.Parent.FullName.ToLower Then
                        For j As Integer = 0 To 1000
                            If FileIO.FileSystem.DirectoryExists(fbd.SelectedPath & "\" & "1TP Copy " & j.ToString & " - " & di.Name) = False Then
                                FileIO.FileSystem.CopyDirectory(szCRP, fbd.SelectedPath & "\" & "1TP Copy " & j.ToString & " - " & di.Name, FileIO.UIOption.AllDialogs)
                                Exit For
                            End If
                        Next
                    Else
                        FileIO.FileSystem.CopyDirectory(szCRP, fbd.SelectedPath & "\" & di.Name, FileIO.UIOption.AllDialogs)
                    End If
                End If
            Catch ex As Exception
            End Try
        Next
        ' The destination node is refreshed unless it is on a CD drive, and only when it is
        ' present in the tree.
        If New IWshRuntimeLibrary.FileSystemObject().GetFolder(fbd.SelectedPath).Drive.DriveType <> IWshRuntimeLibrary.DriveTypeConst.CDRom Then
            Dim tnColl As TreeNode() = tv.Nodes.Find(fbd.SelectedPath, True)
            If tnColl.Length > 0 Then
                tnColl(0).Nodes.Clear()
                tv_AfterSelect(Me, New TreeViewEventArgs(tnColl(0)))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves checked entries into a chosen folder. It uses the same CD and nesting guards as copy
    ''' and the same existence checks as delete afterwards.
    ''' </summary>
    Private Sub MoveResources()
        If CheckROMResources() Then GoTo Upd
        Dim fbd As New FolderBrowserDialog()
        fbd.Description = Localize("move_res1")
        fbd.ShowDialog()
        If fbd.SelectedPath.Length < 1 Then GoTo Upd
        Dim szCRP As String = String.Empty, bFile As Boolean, tnColl As TreeNode()
        For Each lbi In lbCRS.Items
            If lbi.ToString = Localize("fs_right_prompt") Then Continue For
            szCRP = GetResFullPath(lbi.ToString).Trim
            ' As in copy, a checked folder cannot be moved into itself or below itself.
            If fbd.SelectedPath.ToLower.StartsWith(szCRP.ToLower & IO.Path.DirectorySeparatorChar) Then
                MsgBox(Localize("cannot_move") & vbCrLf & szCRP & " -> " & fbd.SelectedPath, MsgBoxStyle.Exclamation) : GoTo Upd
            End If
        Next

        For i As Integer = lbCRS.Items.Count - 1 To 1 Step -1
            szCRP = GetResFullPath(lbCRS.Items(i).ToString).Trim
            bFile = FileIO.FileSystem.FileExists(szCRP)
            tnColl = tv.Nodes.Find(szCRP, True)
            Try
                If bFile Then
                    Dim fi As New IO.FileInfo(szCRP)
                    ' Moving an item into the folder it already sits in stops the whole run
                    ' through Upd. Entries processed before it, which have higher indices, have
                    ' already moved and their list entries have been updated.
                    If fbd.SelectedPath.ToLower = fi.DirectoryName.ToLower Then MsgBox(Localize("cannot_move2") & vbCrLf & szCRP & " -> " & fbd.SelectedPath, MsgBoxStyle.Information) : GoTo Upd
                    FileIO.FileSystem.MoveFile(szCRP, fbd.SelectedPath & "\" & fi.Name, FileIO.UIOption.AllDialogs)
                Else
                    Dim di As New IO.DirectoryInfo(szCRP)
                    If fbd.SelectedPath.ToLower = di.Parent.FullName.ToLower Then MsgBox(Localize("cannot_move2") & vbCrLf & szCRP & " -> " & fbd.SelectedPath, MsgBoxStyle.Information) : GoTo Upd
                    FileIO.FileSystem.MoveDirectory(szCRP, fbd.SelectedPath & "\" & di.Name, FileIO.UIOption.AllDialogs)
                End If
            Catch ex As Exception
            End Try
            ' A source that has gone means the move succeeded: its node and entry are removed. A
            ' folder that is still present has its children reloaded.
            If bFile Then
                If FileIO.FileSystem.FileExists(szCRP) = False Then
                    If tnColl.Length > 0 Then tnColl(0).Remove()
                    lbCRS.Items.RemoveAt(i)
                End If
            Else
                If FileIO.FileSystem.DirectoryExists(szCRP) Then
                    If tnColl.Length > 0 Then
                        tnColl(0).Nodes.Clear()
                        tv_AfterSelect(Me, New TreeViewEventArgs(tnColl(0)))
                    End If
                Else
                    If tnColl.Length > 0 Then tnColl(0).Remove()
                    lbCRS.Items.RemoveAt(i)
                End If
            End If
        Next
        ' Shows the moved items under the destination node if that node is in the tree.
        If New IWshRuntimeLibrary.FileSystemObject().GetFolder(fbd.SelectedPath).Drive.DriveType <> IWshRuntimeLibrary.DriveTypeConst.CDRom Then
            tnColl = tv.Nodes.Find(fbd.SelectedPath, True)
            If tnColl.Length > 0 Then
                tnColl(0).Nodes.Clear()
                tv_AfterSelect(Me, New TreeViewEventArgs(tnColl(0)))
            End If
        End If
Upd:    UpdateCheckedSum()
    End Sub

    ''' <summary>
    ''' Renames the selected file or folder through an input box and then updates the node and any
    ''' matching checked entry.
    ''' </summary>
    Private Sub RenameResource()
        ' Drive nodes are level 0 and cannot be renamed.
        If tv.SelectedNode.Level = 0 Then
            MsgBox(Localize("rename_drive"), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If CheckExisting(tv.SelectedNode) = False Then Exit Sub
        If FileIO.FileSystem.FileExists(tv.SelectedNode.Name) Then
            If New IWshRuntimeLibrary.FileSystemObject().GetFile(tv.SelectedNode.Name).Drive.DriveType = IWshRuntimeLibrary.DriveTypeConst.CDRom Then
                MsgBox(Localize("rom") & vbCrLf & tv.SelectedNode.Name, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        ElseIf FileIO.FileSystem.DirectoryExists(tv.SelectedNode.Name) Then
            If New IWshRuntimeLibrary.FileSystemObject().GetFolder(tv.SelectedNode.Name).Drive.DriveType = IWshRuntimeLibrary.DriveTypeConst.CDRom Then
                MsgBox(Localize("rom") & vbCrLf & tv.SelectedNode.Name, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If
        Dim szCurrent As String = String.Empty, szTo As String = String.Empty, szPath As String = String.Empty
        If FileIO.FileSystem.FileExists(tv.SelectedNode.Name) Then
            Dim fi As New IO.FileInfo(tv.SelectedNode.Name)
            szCurrent = fi.Name : szPath = fi.DirectoryName
        ElseIf FileIO.FileSystem.DirectoryExists(tv.SelectedNode.Name) Then
            Dim di As New IO.DirectoryInfo(tv.SelectedNode.Name)
            szCurrent = di.Name : szPath = di.Parent.FullName
        End If
        ' Ensures a trailing separator, so szPath & szTo forms a full path. A root parent "C:\"
        ' keeps its single separator, and "C:\a" becomes "C:\a\".
        If Strings.Right(szPath, 1) <> IO.Path.DirectorySeparatorChar Then szPath &= IO.Path.DirectorySeparatorChar
Input:
        ' The Input label is where an input containing invalid characters returns to, with the
        ' current name offered again.
        szTo = InputBox(Localize("rename_res2"), , szCurrent).Trim
        ' The comparison ignores case, so a case-only change such as "Report" to "report" is
        ' treated as no change. An empty or cancelled input also exits.
        If szTo.ToLower = szCurrent.ToLower OrElse szTo.Length < 1 Then Exit Sub
        If szTo.Contains("\") OrElse szTo.Contains("/") OrElse szTo.Contains(":") OrElse szTo.Contains("*") OrElse szTo.Contains("?") OrElse szTo.Contains("""") OrElse szTo.Contains("|") OrElse szTo.Contains("<") OrElse szTo.Contains(">") Then
            MsgBox(Localize("invalid_char1"), MsgBoxStyle.Exclamation) : GoTo Input
        End If
        ' Any failure of Rename goes to the Err message.
        Try
            Rename(tv.SelectedNode.Name, szPath & szTo)
        Catch ex As Exception
            GoTo Err
        End Try
        ' Success is judged by the new path existing rather than by Rename returning.
        If FileIO.FileSystem.DirectoryExists(szPath & szTo) OrElse FileIO.FileSystem.FileExists(szPath & szTo) Then
            Dim iC As Integer = lbCRS.Items.Count - 1, szCRP As String = String.Empty
            For i As Integer = 1 To iC
                szCRP = GetResFullPath(lbCRS.Items(i).ToString).Trim
                ' Only the first entry whose path equals the old one, case-sensitively, is
                ' rewritten. Its text has the old path swapped for the new one.
                If szCRP = tv.SelectedNode.Name Then lbCRS.Items(i) = lbCRS.Items(i).ToString.Replace(tv.SelectedNode.Name, szPath & szTo) : Exit For
            Next
            ' Only the name at the end of the text is replaced, so the size before it stays.
            tv.SelectedNode.Text = Strings.Left(tv.SelectedNode.Text, tv.SelectedNode.Text.Length - szCurrent.Length) & szTo
            ' The Name must change too, because later Find calls and file operations use it as the
            ' path.
            tv.SelectedNode.Name = szPath & szTo
            GoTo Su
        Else
Err:        MsgBox(Localize("cannot_rename"), MsgBoxStyle.Exclamation)
        End If
' Reached after success or failure. When the new path is a folder, the node's children are rebuilt
' so their Name paths carry the new parent.
Su:     If FileIO.FileSystem.DirectoryExists(szPath & szTo) Then
            tv.SelectedNode.Nodes.Clear()
            tv_AfterSelect(Me, New TreeViewEventArgs(tv.SelectedNode))
        End If
    End Sub

    Private Sub tv_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tv.NodeMouseClick
        If startPath Like "*Debug" = False Then : On Error Resume Next : End If
        ' A right click makes the clicked node the selected one, so context menu actions apply to
        ' it.
        If e.Button = Windows.Forms.MouseButtons.Right Then tv.SelectedNode = e.Node
    End Sub

    Private Sub cms_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsLeft.ItemClicked, cmsRight.ItemClicked
        If startPath Like "*Debug" = False Then : On Error Resume Next : End If
        ' Both menus are hidden before dispatch, because the actions may open dialogs.
        cmsLeft.Visible = False : cmsRight.Visible = False
        ToolbarClicked(e.ClickedItem)
    End Sub

    ''' <summary>
    ''' Maps keys to the same actions by building a fake item-click event. Shift+Delete is tested
    ''' before plain Delete so it deletes permanently rather than recycling.
    ''' </summary>
    Private Sub Me_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If startPath Like "*Debug" = False Then : On Error Resume Next : End If
        If e.KeyCode = Keys.F7 Then
            ts_ItemClicked(Me, New System.Windows.Forms.ToolStripItemClickedEventArgs(tsbOpt))
        ElseIf e.KeyCode = Keys.F2 Then
            ts_ItemClicked(Me, New System.Windows.Forms.ToolStripItemClickedEventArgs(tsbRename))
        ElseIf e.KeyCode = Keys.F4 Then
            ts_ItemClicked(Me, New System.Windows.Forms.ToolStripItemClickedEventArgs(tsbPath))
        ElseIf e.Alt AndAlso e.KeyCode = Keys.Enter Then
            ts_ItemClicked(Me, New System.Windows.Forms.ToolStripItemClickedEventArgs(tsbProp))
        ElseIf e.Shift AndAlso e.KeyCode = Keys.Delete Then
            ts_ItemClicked(Me, New System.Windows.Forms.ToolStripItemClickedEventArgs(tsbDel))
        ElseIf e.KeyCode = Keys.Delete Then
            ts_ItemClicked(Me, New System.Windows.Forms.ToolStripItemClickedEventArgs(tsbRecycle))
        ElseIf e.Control AndAlso e.KeyCode = Keys.C Then
            ts_ItemClicked(Me, New System.Windows.Forms.ToolStripItemClickedEventArgs(tsbCopy))
        ElseIf e.Control AndAlso e.KeyCode = Keys.M Then
            ts_ItemClicked(Me, New System.Windows.Forms.ToolStripItemClickedEventArgs(tsbMove))
        ElseIf e.Control AndAlso e.KeyCode = Keys.D Then
            lbCRS.SetSelected(0, False)
            ' The question is asked only when a selection remains. Anything but Yes cancels.
            If lbCRS.SelectedItems.Count > 0 Then
                If MsgBox(Localize("remove_right"), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
            End If
            Dim iC As Integer = lbCRS.Items.Count - 1, szCRP As String = String.Empty, tnColl As TreeNode(), iSize As Int64, aTag As String()
            For i As Integer = iC To 1 Step -1
                If lbCRS.GetSelected(i) Then
                    szCRP = GetResFullPath(lbCRS.Items(i).ToString).Trim
                    tnColl = tv.Nodes.Find(szCRP, True)
                    ' When the node is still in the tree, unchecking it raises tv_AfterCheck,
                    ' which removes the entry and updates the totals.
                    If tnColl.Length > 0 Then
                        tnColl(0).Checked = False
                    Else
                        ' Without a node, the size to subtract comes from the entry text when it
                        ' ends in zero bytes, and otherwise is read from disk again.
                        If lbCRS.Items(i).ToString Like ("*0" & Localize("byte")) Then
                            iSize = 0
                        ElseIf FileIO.FileSystem.FileExists(szCRP) Then
                            iSize = CLng(New IWshRuntimeLibrary.FileSystemObject().GetFile(szCRP).Size)
                        Else
                            iSize = CLng(New IWshRuntimeLibrary.FileSystemObject().GetFolder(szCRP).Size)
                        End If
                        If lbCRS.Tag IsNot Nothing Then
                            If lbCRS.Tag.ToString.Trim.Length > 0 Then
                                aTag = lbCRS.Tag.ToString.Split("|")
                                'aTag(0) = file(s), aTag(1) = total size in byte of file(s), aTag(2) = folder(s), aTag(3) = total size in byte of folder(s)
                                If FileIO.FileSystem.FileExists(szCRP) Then
                                    ' Example: Tag "3|4096|1|10000" minus a 1024-byte file gives
                                    ' "2|3072|1|10000". Folder removals change fields 2 and 3 the
                                    ' same way.
                                    lbCRS.Tag = (CInt(aTag(0)) - 1).ToString & "|" & (CLng(aTag(1)) - iSize).ToString & "|" & aTag(2) & "|" & aTag(3)
                                Else
                                    lbCRS.Tag = aTag(0) & "|" & aTag(1) & "|" & (CInt(aTag(2)) - 1).ToString & "|" & (CLng(aTag(3)) - iSize).ToString
                                End If
                            End If
                        End If
                        lbCRS.Items.RemoveAt(i)
                    End If
                End If
            Next

            UpdateCheckedSum()
        End If
    End Sub

    ''' <summary>
    ''' Handles the reload, help and license menus. All three drop-downs are closed first, then the
    ''' action is chosen by item name.
    ''' </summary>
    Private Sub tsddb_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsddbReload.DropDownItemClicked, tsddbHelp.DropDownItemClicked, tsddbLicense.DropDownItemClicked
        If startPath Like "*Debug" = False Then : On Error Resume Next : End If
        tsddbLicense.HideDropDown()
        tsddbHelp.HideDropDown()
        tsddbReload.HideDropDown()
        Select Case e.ClickedItem.Name
            Case "tsmiReloadSel"
                ' Reloading a folder or drive rebuilds its children. A file whose path no longer
                ' exists loses its node, and an existing file is left unchanged.
                If FileIO.FileSystem.DirectoryExists(tv.SelectedNode.Name) Then
                    tv.SelectedNode.Nodes.Clear()
                    tv_AfterSelect(Me, New TreeViewEventArgs(tv.SelectedNode))
                    ' A drive node also gets a fresh label and used-byte Tag, built as in Me_Load
                    ' except that the drive letter is upper-cased.
                    If tv.SelectedNode.Level = 0 Then
                        Dim di As New DriveInfo(tv.SelectedNode.Name)
                        Dim infoText As String
                        If di.IsReady Then
                            If di.DriveType = DriveType.Network Then
                                infoText = New IWshRuntimeLibrary.FileSystemObject().GetDrive(di.Name).ShareName & " (" & di.Name.Replace(":\", ":").ToUpper & ")" & My.Settings.separator & " " & Localize("total_size") & IntelligentSize(di.TotalSize) & Localize("free_space") & IntelligentSize(di.TotalFreeSpace)
                            Else
                                infoText = di.VolumeLabel & " (" & di.Name.Replace(":\", ":").ToUpper & ") " & My.Settings.separator & " " & Localize("total_size") & IntelligentSize(di.TotalSize) & Localize("free_space") & IntelligentSize(di.TotalFreeSpace)
                            End If
                            tv.SelectedNode.Text = infoText
                            tv.SelectedNode.Tag = di.TotalSize - di.TotalFreeSpace
                        End If
                    Else
                        Dim iSize As Int64
                        Dim objFSO As New IWshRuntimeLibrary.FileSystemObject
                        Dim objFolder As IWshRuntimeLibrary.Folder = objFSO.GetFolder(tv.SelectedNode.Name)
                        ' Level greater than 2 here matches tv_AfterSelect's rule of parent level
                        ' greater than 1, so a folder keeps the trial label it got when its parent
                        ' was listed.
                        If tv.SelectedNode.Level > 2 AndAlso licenseType.Length < 1 Then
                            iSize = 0
                            tv.SelectedNode.Text = Localize("trial_limit1") & " " & My.Settings.separator & " " & objFolder.Name
                        Else
                            iSize = GetFolderSize(tv.SelectedNode.Name)
                            tv.SelectedNode.Text = IntelligentSize(iSize) & " " & My.Settings.separator & " " & objFolder.Name
                        End If
                        tv.SelectedNode.Tag = iSize
                    End If
                ElseIf FileIO.FileSystem.FileExists(tv.SelectedNode.Name) = False Then
                    tv.SelectedNode.Remove()
                End If
                UpdateCheckedSum()
            Case "tsmiReloadTree"
                ' A full reload clears the tree and runs Me_Load again, which also starts another
                ' set of three timers.
                If MsgBox(Localize("reload_tree"), MsgBoxStyle.Question + MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                    tv.Nodes.Clear()
                    Me_Load(Me, New EventArgs)
                End If
            Case "tsmiHelp"
                ' Each help link uses a localized setting where one exists and falls back to the
                ' default setting otherwise.
                Select Case My.Settings.lang
                    Case "de" : OpenRes(My.Settings.u_usage_de)
                    Case "sc" : OpenRes(My.Settings.u_usage_sc)
                    Case "tc" : OpenRes(My.Settings.u_usage_tc)
                    Case Else : OpenRes(My.Settings.u_usage)
                End Select
            Case "tsmiNew"
                Select Case My.Settings.lang
                    Case "sc" : OpenRes(My.Settings.u_updates_sc)
                    Case "tc" : OpenRes(My.Settings.u_updates_tc)
                    Case Else : OpenRes(My.Settings.u_updates)
                End Select
            Case "tsmiSupport"
                Select Case My.Settings.lang
                    Case "de" : OpenRes(My.Settings.u_support_de)
                    Case "sc" : OpenRes(My.Settings.u_support_sc)
                    Case "tc" : OpenRes(My.Settings.u_support_tc)
                    Case Else : OpenRes(My.Settings.u_support)
                End Select
            Case "tsmiHome"
                Select Case My.Settings.lang
                    Case "de" : OpenRes(My.Settings.u_home_de)
                    Case "sc" : OpenRes(My.Settings.u_home_sc)
                    Case "tc" : OpenRes(My.Settings.u_home_tc)
                    Case Else : OpenRes(My.Settings.u_home)
                End Select
            Case "tsmiCHome"
                Select Case My.Settings.lang
                    Case "de" : OpenRes(My.Settings.u_company_de)
                    Case "fr" : OpenRes(My.Settings.u_company_fr)
                    Case "sc" : OpenRes(My.Settings.u_company_sc)
                    Case "tc" : OpenRes(My.Settings.u_company_tc)
                    Case Else : OpenRes(My.Settings.u_company)
                End Select
            Case "tsmiCheckVersion"
                ' The progress prompt wraps the version check, which may take time.
                WaitPrompt(Localize("checking_new"), Me, lProgress)
                CheckLatestVer(False)
                AfterPrompt(Me, lProgress)
            Case "tsmiTrans" : OpenRes(My.Settings.u_translate)
            Case "tsmiRecommend"
                Select Case My.Settings.lang
                    Case "de" : OpenRes(My.Settings.u_recommend_de)
                    Case "sc" : OpenRes(My.Settings.u_recommend_sc)
                    Case "tc" : OpenRes(My.Settings.u_recommend_tc)
                    Case Else : OpenRes(My.Settings.u_recommend)
                End Select
            Case "tsmiHFB" : OpenRes(My.Settings.u_facebook)
            Case "tsmiHTwitter" : OpenRes(My.Settings.u_twitter)
            Case "tsmiAbout" : About.ShowDialog()
            Case "tsmiPurchase" : Purchase(False)
            Case "tsmiInput"
' Inp is where an invalid key returns for another try. An empty or cancelled input ends the flow.
Inp:            Dim key As String = InputBox(Localize("input_key_prompt"), , , -1, -1).Trim
                If key.Length < 1 Then Exit Sub
                WaitPrompt(Localize("verifying"), Me, lProgress)
                ' An empty result means the key was accepted. Error codes are handled below.
                Dim r As String = VerifyLicense(key, "1TP", licCompany, licUser, licenseType, licensedPCs, licExpire)
                AfterPrompt(Me, lProgress)
                DisplayLicense(Me)
                If r.Length > 0 Then
                    Select Case r
                        Case "ERR_KEY" : MsgBox(Localize("error_key"), MsgBoxStyle.Exclamation) : GoTo Inp
                        Case "ERR_CONN" : MsgBox(Localize("internet_err"), MsgBoxStyle.Exclamation) : Exit Sub
                        Case "ERR_TIME"
                            ' AbortRetryIgnore (2) Or OkCancel (1) equals 3, the YesNoCancel
                            ' buttons, and Question adds 32. So Yes is a possible answer, and it
                            ' leads to the purchase dialog.
                            If MsgBox(Localize("lic_expi") & vbCrLf & vbCrLf & Localize("renew_lic"), (MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Question)) = MsgBoxResult.Yes Then
                                Purchase(False)
                            End If
                        Case "ERR_PCS"
                            If MsgBox(Localize("used_up_pcs"), (MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Question)) = MsgBoxResult.Yes Then
                                Purchase(False)
                            End If
                        Case Else
                            Exit Sub
                    End Select
                Else
                    ' On success the five license fields are joined with "|!", encoded as Base64
                    ' of their UTF-8 bytes, appended after "/" to the u_support setting and saved
                    ' together with the key.
                    Dim lic As String = licCompany & "|!" & licUser & "|!" & licenseType & "|!" & licensedPCs & "|!" & licExpire
                    My.Settings.u_show_help = My.Settings.u_support & "/" & Convert.ToBase64String(Encoding.UTF8.GetBytes(lic))
                    My.Settings.key = key
                    My.Settings.Save()
                    MsgBox(Localize("congratulation"), MsgBoxStyle.Information)
                    ' Offering a reload lets sizes hidden under the trial label be computed.
                    If MsgBox(Localize("reload6"), MsgBoxStyle.OkCancel + MsgBoxStyle.Question) = MsgBoxResult.Ok Then
                        tv.Nodes.Clear()
                        Me_Load(Me, New EventArgs)
                    End If
                End If

            Case "tsmiRetrieve"
                Select Case My.Settings.lang
                    Case "de" : OpenRes(My.Settings.u_key_de)
                    Case "fr" : OpenRes(My.Settings.u_key_fr)
                    Case "sc" : OpenRes(My.Settings.u_key_sc)
                    Case "tc" : OpenRes(My.Settings.u_key_tc)
                    Case Else : OpenRes(My.Settings.u_key)
                End Select
        End Select
    End Sub

    Private Sub tv_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tv.NodeMouseDoubleClick
        If startPath Like "*Debug" = False Then : On Error Resume Next : End If
        ' Double-clicking opens the node's path through ExecFileFolder.
        ExecFileFolder(e.Node.Name)
    End Sub

    ''' <summary>
    ''' Turns lbCRS.Tag into status text, folders first. For "2|3072|1|10000" it shows "1 folder /
    ''' &lt;10000 bytes&gt;, 2 files / &lt;3072 bytes&gt;".
    ''' </summary>
    Private Sub UpdateCheckedSum()
        If startPath Like "*Debug" = False Then : On Error Resume Next : End If
        If lbCRS.Tag IsNot Nothing Then
            If lbCRS.Tag.ToString.Trim.Length > 0 Then
                Dim aTag As String() = lbCRS.Tag.ToString.Split("|"), sF1 As String = String.Empty, sF2 As String = String.Empty
                ' The plural word is used only for counts above 1, so 0 and 1 both use the
                ' singular key. Files use the key "file1" here but "file" in the zero text.
                If CInt(aTag(2)) > 1 Then
                    sF1 = aTag(2) & " " & Localize("folders") & " / " & IntelligentSize(CLng(aTag(3)))
                Else
                    sF1 = aTag(2) & " " & Localize("folder") & " / " & IntelligentSize(CLng(aTag(3)))
                End If
                If CInt(aTag(0)) > 1 Then
                    sF2 = aTag(0) & " " & Localize("files") & " / " & IntelligentSize(CLng(aTag(1)))
                Else
                    sF2 = aTag(0) & " " & Localize("file1") & " / " & IntelligentSize(CLng(aTag(1)))
                End If
                tsslSum.Text = Localize("checked1") & sF1 & ", " & sF2
            Else
                ' A missing or blank Tag shows zero folders and zero files.
                tsslSum.Text = Localize("checked1") & " 0 " & Localize("folder") & " / 0 " & Localize("byte") & ", 0 " & Localize("file") & " / 0 " & Localize("byte")
            End If
        Else
            tsslSum.Text = Localize("checked1") & " 0 " & Localize("folder") & " / 0 " & Localize("byte") & ", 0 " & Localize("file") & " / 0 " & Localize("byte")
        End If
    End Sub

    ''' <summary>
    ''' Keeps lbCRS and its Tag totals in step with check marks. Drives cannot be checked, and
    ''' entries never nest: checking a folder absorbs checked items inside it and is refused when an
    ''' enclosing folder is already checked.
    ''' </summary>
    Private Sub tv_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tv.AfterCheck
        If startPath Like "*Debug" = False Then : On Error Resume Next : End If
        ' Drive nodes skip the existence check. Other nodes whose path has gone are removed and
        ' nothing is recorded.
        If e.Node.Level > 0 AndAlso CheckExisting(e.Node) = False Then Exit Sub

        If e.Node.Checked Then
            If e.Node.Level = 0 Then
                ' Clearing Checked raises this handler again as an uncheck, which finds no entry
                ' for a drive.
                e.Node.Checked = False
                MsgBox(Localize("not_drive"), MsgBoxStyle.Information)
                Exit Sub
            ElseIf FileIO.FileSystem.DirectoryExists(e.Node.Name) Then
                Dim iC As Integer = lbCRS.Items.Count - 1, szCRP As String = String.Empty, iSize As Int64, aTag As String()
                For i As Integer = iC To 1 Step -1
                    szCRP = GetResFullPath(lbCRS.Items(i).ToString).Trim.ToLower
                    ' The trailing separator means checking "D:\a" absorbs "D:\a\x.txt" but not
                    ' "D:\ab". Each absorbed entry's size is subtracted from the totals before the
                    ' entry is removed.
                    If szCRP.StartsWith(e.Node.Name.ToLower & IO.Path.DirectorySeparatorChar) Then
                        If lbCRS.Items(i).ToString Like ("*0" & Localize("byte")) Then
                            iSize = 0
                        ElseIf FileIO.FileSystem.FileExists(szCRP) Then
                            iSize = CLng(New IWshRuntimeLibrary.FileSystemObject().GetFile(szCRP).Size)
                        Else
                            iSize = CLng(New IWshRuntimeLibrary.FileSystemObject().GetFolder(szCRP).Size)
                        End If
                        If lbCRS.Tag IsNot Nothing Then
                            If lbCRS.Tag.ToString.Trim.Length > 0 Then
                                aTag = lbCRS.Tag.ToString.Split("|")
                                'aTag(0) = file(s), aTag(1) = total size in byte of file(s), aTag(2) = folder(s), aTag(3) = total size in byte of folder(s)
                                If FileIO.FileSystem.FileExists(szCRP) Then
                                    lbCRS.Tag = (CInt(aTag(0)) - 1).ToString & "|" & (CLng(aTag(1)) - iSize).ToString & "|" & aTag(2) & "|" & aTag(3)
                                Else
                                    lbCRS.Tag = aTag(0) & "|" & aTag(1) & "|" & (CInt(aTag(2)) - 1).ToString & "|" & (CLng(aTag(3)) - iSize).ToString
                                End If
                            End If
                        End If
                        lbCRS.Items.RemoveAt(i)
                    End If
                Next
                iC = lbCRS.Items.Count - 1
                For i As Integer = iC To 1 Step -1
                    ' After absorbing, the folder is refused if it lies inside a folder that is
                    ' still checked. The node is unchecked again, and that re-entry finds no entry
                    ' to remove.
                    If e.Node.Name.ToLower.StartsWith(GetResFullPath(lbCRS.Items(i).ToString).Trim.ToLower & IO.Path.DirectorySeparatorChar) Then
                        e.Node.Checked = False
                        MsgBox(Localize("check_again"), MsgBoxStyle.Information)
                        Exit Sub
                    End If
                Next
            End If

            ' A file inside a checked folder is refused in the same way.
            If FileIO.FileSystem.FileExists(e.Node.Name) Then
                Dim iC As Integer = lbCRS.Items.Count - 1
                For i As Integer = iC To 1 Step -1
                    If (e.Node.Name.ToLower.StartsWith(GetResFullPath(lbCRS.Items(i).ToString).Trim.ToLower & IO.Path.DirectorySeparatorChar)) Then
                        e.Node.Checked = False
                        MsgBox(Localize("check_again"), MsgBoxStyle.Information)
                        Exit Sub
                    End If
                Next
            End If

            ' FindString matches from the start of each entry and ignores case. Including "
            ' <separator> " after the path stops a recheck from adding a duplicate, and stops
            ' "D:\a" from matching "D:\ab".
            If lbCRS.FindString(e.Node.Name & " " & My.Settings.separator & " ") = ListBox.NoMatches Then
                Dim aTag As String()
                If FileIO.FileSystem.FileExists(e.Node.Name) Then
                    ' Entry format: "path <separator> kind <separator> size". The path part is
                    ' what GetResFullPath reads back elsewhere.
                    lbCRS.Items.Add(e.Node.Name & " " & My.Settings.separator & " " & Localize("file") & " " & My.Settings.separator & " " & IntelligentSize(CLng(e.Node.Tag)))
                    If lbCRS.Tag Is Nothing Then
                        ' The first checked file starts the totals as "1|bytes|0|0".
                        lbCRS.Tag = "1|" & e.Node.Tag.ToString & "|0|0"
                    Else
                        If lbCRS.Tag.ToString.Trim.Length < 1 Then
                            lbCRS.Tag = "1|" & e.Node.Tag.ToString & "|0|0"
                        Else
                            aTag = lbCRS.Tag.ToString.Split("|")
                            ' Example: "1|500|2|9000" plus a 300-byte file gives "2|800|2|9000".
                            lbCRS.Tag = (CInt(aTag(0)) + 1).ToString & "|" & (CLng(aTag(1)) + CLng(e.Node.Tag)).ToString & "|" & aTag(2) & "|" & aTag(3)
                        End If
                    End If
                Else
                    lbCRS.Items.Add(e.Node.Name & " " & My.Settings.separator & " " & Localize("folder1") & " " & My.Settings.separator & " " & IntelligentSize(CLng(e.Node.Tag)))
                    If lbCRS.Tag Is Nothing Then
                        ' The first checked folder starts the totals as "0|0|1|bytes".
                        lbCRS.Tag = "0|0|1|" & e.Node.Tag.ToString
                    Else
                        If lbCRS.Tag.ToString.Trim.Length < 1 Then
                            lbCRS.Tag = "0|0|1|" & e.Node.Tag.ToString
                        Else
                            aTag = lbCRS.Tag.ToString.Split("|")
                            lbCRS.Tag = aTag(0) & "|" & aTag(1) & "|" & (CInt(aTag(2)) + 1).ToString & "|" & (CLng(aTag(3)) + CLng(e.Node.Tag)).ToString
                        End If
                    End If
                End If
            End If
        Else
            Dim iC As Integer = lbCRS.Items.Count - 1
            For i As Integer = iC To 1 Step -1
                ' Unchecking finds the entry whose path matches the node's path, ignoring case,
                ' and subtracts the node's current Tag from the matching total.
                If GetResFullPath(lbCRS.Items(i).ToString).Trim.ToLower = e.Node.Name.ToLower Then
                    If lbCRS.Tag IsNot Nothing Then
                        If lbCRS.Tag.ToString.Trim.Length > 0 Then
                            Dim aTag As String() = lbCRS.Tag.ToString.Split("|")
                            If FileIO.FileSystem.FileExists(e.Node.Name) Then
                                lbCRS.Tag = (CInt(aTag(0)) - 1).ToString & "|" & (CLng(aTag(1)) - CLng(e.Node.Tag)).ToString & "|" & aTag(2) & "|" & aTag(3)
                            Else
                                lbCRS.Tag = aTag(0) & "|" & aTag(1) & "|" & (CInt(aTag(2)) - 1).ToString & "|" & (CLng(aTag(3)) - CLng(e.Node.Tag)).ToString
                            End If
                        End If
                    End If
                    lbCRS.Items.RemoveAt(i)
                End If
            Next
        End If

        UpdateCheckedSum()
    End Sub

    ''' <summary>
    ''' Returns True when the node's path exists as a file or folder. Otherwise it shows a message,
    ''' removes the node from the tree and returns False, so callers must stop using the node.
    ''' </summary>
    Private Function CheckExisting(ByRef tn As TreeNode) As Boolean
        If startPath Like "*Debug" = False Then : On Error Resume Next : End If
        If FileIO.FileSystem.FileExists(tn.Name) OrElse FileIO.FileSystem.DirectoryExists(tn.Name) Then
            Return True
        Else
            MsgBox(Localize("no_removed") & vbCrLf & tn.Name, MsgBoxStyle.Exclamation)
            tn.Remove()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns True, after a message, for the first checked entry that lies on a CD drive. The
    ''' prompt line and paths that exist neither as file nor as folder are passed over.
    ''' </summary>
    Private Function CheckROMResources() As Boolean
        If startPath Like "*Debug" = False Then : On Error Resume Next : End If
        CheckROMResources = False : Dim szCRP As String = String.Empty
        For Each lbi In lbCRS.Items
            If lbi.ToString = Localize("fs_right_prompt") Then Continue For
            szCRP = GetResFullPath(lbi.ToString).Trim
            If FileIO.FileSystem.FileExists(szCRP) Then
                ' A file on a CD jumps straight to the message. A file elsewhere fails the folder
                ' test below and is skipped.
                If New IWshRuntimeLibrary.FileSystemObject().GetFile(szCRP).Drive.DriveType = IWshRuntimeLibrary.DriveTypeConst.CDRom Then GoTo R
            End If
            If FileIO.FileSystem.DirectoryExists(szCRP) Then
                ' A folder not on a CD is skipped. A folder on a CD falls through to the message.
                If New IWshRuntimeLibrary.FileSystemObject().GetFolder(szCRP).Drive.DriveType <> IWshRuntimeLibrary.DriveTypeConst.CDRom Then Continue For
            Else
                Continue For
            End If
R:          MsgBox(Localize("rom") & vbCrLf & szCRP, MsgBoxStyle.Exclamation) : Return True
        Next
    End Function

    Private Sub tsslLicense_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsslLicense.Click
        If startPath Like "*Debug" = False Then : On Error Resume Next : End If
        ' Clicking the license label opens the purchase dialog only when no license type is set.
        If licenseType.Length < 1 Then Purchase(False)
    End Sub

    ''' <summary>
    ''' Applies the current language. Toolbar tooltips use each item's AccessibleName as the key,
    ''' and menu texts use AccessibleDescription.
    ''' </summary>
    Public Sub LoadLangText()
        If startPath Like "*Debug" = False Then : On Error Resume Next : End If
        tsmiAbout.Text = Localize("about") & EFN    'should be load first
        Dim tsddb As ToolStripDropDownButton, bIC As Boolean
        For Each tsi As ToolStripItem In ts.Items
            If tsi.AccessibleName IsNot Nothing Then
                If tsi.AccessibleName.Length > 0 Then tsi.ToolTipText = Localize(tsi.AccessibleName)
            End If
            If TypeOf tsi Is ToolStripDropDownButton Then
                tsddb = DirectCast(tsi, ToolStripDropDownButton)
                For Each tsi2 As ToolStripItem In tsddb.DropDownItems
                    If tsi2.AccessibleDescription IsNot Nothing Then
                        If tsi2.AccessibleDescription.Length > 0 Then tsi2.Text = Localize(tsi2.AccessibleDescription)
                    End If
                Next
            End If
        Next
        For Each tsi As ToolStripItem In cmsLeft.Items
            If tsi.AccessibleDescription IsNot Nothing Then
                If tsi.AccessibleDescription.Length > 0 Then tsi.Text = Localize(tsi.AccessibleDescription)
            End If
        Next
        For Each tsi As ToolStripItem In cmsRight.Items
            If tsi.AccessibleDescription IsNot Nothing Then
                If tsi.AccessibleDescription.Length > 0 Then tsi.Text = Localize(tsi.AccessibleDescription)
            End If
        Next
        tsmiRun.ShortcutKeyDisplayString = Localize("dclick")
        ' Item 0 is always the prompt. It is added on first load and replaced in place later, so
        ' checked entries keep their indices and the bulk actions still recognize the prompt after
        ' a language change.
        Select Case lbCRS.Items.Count
            Case 0 : lbCRS.Items.Add(Localize("fs_right_prompt"))
            Case Is > 0 : lbCRS.Items(0) = Localize("fs_right_prompt")
        End Select

        tsslHL.Text = Localize("hl_res") & tv.SelectedNode.Name : UpdateCheckedSum()
        ' The language menu is rebuilt from scratch each time, with a final entry that opens the
        ' translation resource.
        With tsddbLang : .DropDownItems.Clear()
            .DropDownItems.Add(CS_L) : .DropDownItems.Add(DA_L) : .DropDownItems.Add(DE_L) : .DropDownItems.Add(EN_L)
            .DropDownItems.Add(ES_L) : .DropDownItems.Add(FR_L) : .DropDownItems.Add(IT_L) : .DropDownItems.Add(HU_L)
            .DropDownItems.Add(NO_L) : .DropDownItems.Add(PL_L) : .DropDownItems.Add(SL_L) : .DropDownItems.Add(SV_L)
            .DropDownItems.Add(TR_L) : .DropDownItems.Add(RU_L) : .DropDownItems.Add(UK_L) : .DropDownItems.Add(AR_L)
            .DropDownItems.Add(SC_L) : .DropDownItems.Add(TC_L) : .DropDownItems.Add("-") : .DropDownItems.Add(Localize("free_key"))
        End With
        ' Checks the menu item whose text matches the saved language code.
        For Each tsi As Object In tsddbLang.DropDownItems
            If TypeOf tsi Is ToolStripMenuItem Then
                With DirectCast(tsi, ToolStripMenuItem)
                    If (My.Settings.lang = "en" AndAlso .Text = EN_L) OrElse
                   (My.Settings.lang = "sc" AndAlso .Text = SC_L) OrElse
                   (My.Settings.lang = "cs" AndAlso .Text = CS_L) OrElse
                   (My.Settings.lang = "da" AndAlso .Text = DA_L) OrElse
                   (My.Settings.lang = "de" AndAlso .Text = DE_L) OrElse
                   (My.Settings.lang = "ar" AndAlso .Text = AR_L) OrElse
                   (My.Settings.lang = "pl" AndAlso .Text = PL_L) OrElse
                   (My.Settings.lang = "es" AndAlso .Text = ES_L) OrElse
                   (My.Settings.lang = "uk" AndAlso .Text = UK_L) OrElse
                   (My.Settings.lang = "no" AndAlso .Text = NO_L) OrElse
                   (My.Settings.lang = "ru" AndAlso .Text = RU_L) OrElse
                   (My.Settings.lang = "tr" AndAlso .Text = TR_L) OrElse
                   (My.Settings.lang = "sv" AndAlso .Text = SV_L) OrElse
                   (My.Settings.lang = "sl" AndAlso .Text = SL_L) OrElse
                   (My.Settings.lang = "hu" AndAlso .Text = HU_L) OrElse
                   (My.Settings.lang = "it" AndAlso .Text = IT_L) OrElse
                   (My.Settings.lang = "fr" AndAlso .Text = FR_L) OrElse
                   (My.Settings.lang = "tc" AndAlso .Text = TC_L) Then
                        .Checked = True : bIC = True : Exit For
                    End If
                End With
            End If
        Next
        ' If no item matched the saved code, English is checked.
        If bIC = False Then
            For Each tsi As Object In tsddbLang.DropDownItems
                If TypeOf tsi Is ToolStripMenuItem Then
                    With DirectCast(tsi, ToolStripMenuItem)
                        If .Text = EN_L Then .Checked = True : Exit For
                    End With
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Saves the language chosen by item text. The translation entry opens a resource and leaves
    ''' the language unchanged.
    ''' </summary>
    Private Sub tsddbLang_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsddbLang.DropDownItemClicked
        If startPath Like "*Debug" = False Then : On Error Resume Next : End If
        tsddbLang.HideDropDown()
        Dim o As String = My.Settings.lang
        Select Case e.ClickedItem.Text
            Case EN_L : My.Settings.lang = "en"
            Case SV_L : My.Settings.lang = "sv"
            Case DE_L : My.Settings.lang = "de"
            Case DA_L : My.Settings.lang = "da"
            Case ES_L : My.Settings.lang = "es"
            Case SC_L : My.Settings.lang = "sc"
            Case CS_L : My.Settings.lang = "cs"
            Case TR_L : My.Settings.lang = "tr"
            Case AR_L : My.Settings.lang = "ar"
            Case NO_L : My.Settings.lang = "no"
            Case RU_L : My.Settings.lang = "ru"
            Case SL_L : My.Settings.lang = "sl"
            Case UK_L : My.Settings.lang = "uk"
            Case HU_L : My.Settings.lang = "hu"
            Case FR_L : My.Settings.lang = "fr"
            Case PL_L : My.Settings.lang = "pl"
            Case IT_L : My.Settings.lang = "it"
            Case TC_L : My.Settings.lang = "tc"
            Case Localize("free_key") : OpenRes(My.Settings.u_translate)
        End Select
        My.Settings.Save()
        ' The language file startPath\langs\<code>.xml is loaded and the interface reloaded only
        ' when the code actually changed.
        If o <> My.Settings.lang Then
            LangDocument.Load(startPath & "\langs\" & My.Settings.lang & ".xml")
            LangElement = LangDocument("LANG_TEXT") : ReloadInterfacesWithLang()
        End If
    End Sub

    Private Sub tBg_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tBg.Tick
        If startPath Like "*Debug" = False Then : On Error Resume Next : End If
        ' Polls until verifiedKey becomes True, then shows the license once and stops the timer.
        If verifiedKey Then DisplayLicense(Me) : tBg.Stop()
    End Sub

End Class
