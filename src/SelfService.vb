' Holds shared helpers used by the forms: a version check and purchase links opened through the
' shell, byte-count formatting, toolbar and tree-font placement on Main, settings reset and
' upgrade, license text, folder sizing through the scripting FileSystemObject, parsing of "path ~
' kind ~ size" rows, translation lookup, and a wait prompt. Most routines turn on On Error Resume
' Next unless startPath ends with "Debug", so outside a Debug folder a failing statement is
' skipped and the routine carries on. Localize reads LangElement, which Splash loads in its
' constructor, so translated text is only available after that. WaitPrompt and AfterPrompt work as
' a pair around a long task.
Imports System.Resources
Imports System.Net

Module SelfService

    'Check the latest version.
    Public Sub CheckLatestVer(Optional ByVal silent As Boolean = False)
        ' The silent flag hides only the "no new version" and connection-error boxes; the
        ' new-version question is still shown.
        Dim lV As String = String.Empty
        Dim wc As New WebClient
        Dim prompt As String = Localize("cannot_connect") & vbNewLine & vbNewLine & Localize("set_proxy")
        Try
            lV = wc.DownloadString(My.Settings.u_ver)
            ' A reply is taken as a version only if it is 3 to 9 characters long; an empty or
            ' longer reply is reported like a failed connection. The version test is plain string
            ' inequality, so any different text counts as new.
            If lV.Length > 2 AndAlso lV.Length < 10 Then
                If lV <> MAIN_VER Then
                    ' On OK the language-matched updates page and the package link are both
                    ' opened, then the application exits.
                    If MsgBox(Localize("new_ver_found"), MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.MsgBoxSetForeground) = MsgBoxResult.Ok Then
                        Select Case My.Settings.lang
                            Case "sc"
                                OpenRes(My.Settings.u_updates_sc)
                            Case "tc"
                                OpenRes(My.Settings.u_updates_tc)
                            Case Else
                                OpenRes(My.Settings.u_updates)
                        End Select
                        OpenRes(My.Settings.u_package)
                        Application.Exit()
                    End If
                Else
                    If Not silent Then
                        MsgBox(Localize("no_new_ver"), MsgBoxStyle.Information)
                    End If
                End If
            Else
                If Not silent Then
                    MsgBox(prompt, MsgBoxStyle.Exclamation)
                End If
            End If
        Catch ex As Exception
            If Not silent Then
                MsgBox(prompt, MsgBoxStyle.Exclamation)
            End If
        End Try
    End Sub
    'Change raw size to intelligent units.
    Public Function IntelligentSize(ByVal originalSize As Long) As String
        ' Outside a Debug build folder errors are swallowed statement by statement; under Debug
        ' they surface normally.
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        Dim sSize As String = String.Empty
        ' Thresholds are powers of 1024 and precision grows with the unit (TB 3 decimals, GB 2, MB
        ' 1, KB none). Example: 1,572,864 reaches the MB case and gives "1.5 MB"; 1,536 gives "2
        ' KB" after rounding. 0, 1 and negative sizes take the singular suffix.
        Select Case originalSize
            Case Is >= 1099511627776
                sSize = Format(originalSize / 1024 / 1024 / 1024 / 1024, "#,0.###") & " TB"
            Case Is >= 1073741824
                sSize = Format(originalSize / 1024 / 1024 / 1024, "#,0.##") & " GB"
            Case Is >= 1048576
                sSize = Format(originalSize / 1024 / 1024, "#,0.#") & " MB"
            Case Is >= 1024
                sSize = Format(originalSize / 1024, "#,0") & " KB"
            Case Is > 1
                sSize = Format(originalSize, "#,0") & Localize("bytes")
            Case Else
                sSize = Format(originalSize, "#,0") & Localize("byte")
        End Select
        Return sSize
    End Function
    'Adjust the Toolbar's location
    Public Sub AdjustToolbar(ByVal loc As String)
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        ' Only "T", "B", "L" and "R" move Main.ts into a panel of Main.tsc; any other value leaves
        ' the toolbar where it is.
        Select Case loc
            Case "T"
                Main.ts.Parent = Main.tsc.TopToolStripPanel
            Case "B"
                Main.ts.Parent = Main.tsc.BottomToolStripPanel
            Case "L"
                Main.ts.Parent = Main.tsc.LeftToolStripPanel
            Case "R"
                Main.ts.Parent = Main.tsc.RightToolStripPanel
        End Select
    End Sub
    'Set Tree View font
    Public Sub SetTreeFont(ByVal fn As String, ByVal fs As Double)
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        Dim ffo As New System.Drawing.FontFamily(fn)
        ' Families without a Regular style fall back to Italic. If the family name is unknown,
        ' FontFamily throws and the tree font stays as it was.
        Main.tv.Font = New System.Drawing.Font(ffo, CSng(fs), If(ffo.IsStyleAvailable(System.Drawing.FontStyle.Regular), Drawing.FontStyle.Regular, Drawing.FontStyle.Italic))
    End Sub
    ' Initialize settings
    Public Sub InitSettings()
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        ' Writes the default values and saves them straight away; "~" is the separator that the
        ' row parsers below split on.
        My.Settings.fontName = "Segoe UI"
        My.Settings.fontSize = DefaultFontSize
        My.Settings.toolbarLocation = "T"
        My.Settings.separator = "~"
        My.Settings.cd = False
        My.Settings.net = False
        My.Settings.Save()
    End Sub
    'Display license info.
    Public Sub DisplayLicense(ByRef inter As System.Windows.Forms.Form)
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        Dim licText As String = String.Empty
        ' TM and EP put licensedPCs in place of "XXXX", e.g. "1200" becomes "1,200". If
        ' licensedPCs is not a number, CInt throws; outside Debug that assignment is then skipped
        ' and licText stays empty.
        Select Case licenseType
            Case "SG" 'Single
                licText = Localize("single_license")
            Case "PS" 'Personal
                licText = Localize("personal_license")
            Case "HM" 'Home
                licText = Localize("home_license")
            Case "TM" 'Team
                licText = Localize("team_license_cust").Replace("XXXX", Format(CInt(licensedPCs), "#,0"))
            Case "EP" 'Enterprise
                licText = Localize("enter_license_cust").Replace("XXXX", Format(CInt(licensedPCs), "#,0"))
            Case Else
                licText = Localize("trial_version")
        End Select
        ' On Main the status-bar label becomes a purchase link when no license code is set. An
        ' unrecognised non-empty code shows the trial text without a link. Any other form writes
        ' to About's label instead.
        If inter.Name = "Main" Then
            If licenseType.Length < 1 Then
                Main.tsslLicense.Text = Localize("buy_full")
                Main.tsslLicense.IsLink = True
            Else
                Main.tsslLicense.Text = licText
                Main.tsslLicense.IsLink = False
            End If
        Else
            About.lLicenseType.Text = licText
        End If
    End Sub
    'Upgrade settings
    Public Sub UpgradeSettings()
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        ' The saved upgraded flag makes Upgrade, which copies the previous version's settings, run
        ' only while the flag is still False.
        If Not My.Settings.upgraded Then
            My.Settings.Upgrade()
            My.Settings.upgraded = True
            My.Settings.Save()
        End If
    End Sub
    'Get folder size
    Public Function GetFolderSize(ByVal dirPath As String) As Long
        Dim folderSize As Long
        ' A missing directory returns 0. This function uses Try blocks instead of the On Error
        ' switch.
        If FileIO.FileSystem.DirectoryExists(dirPath) Then
            Dim objFso As New IWshRuntimeLibrary.FileSystemObject
            Dim objFol As IWshRuntimeLibrary.Folder = objFso.GetFolder(dirPath)
            ' Reading both counts tests whether the folder can be listed; if either read throws,
            ' the folder is treated as size 0.
            Try
                Dim subFolderCount As Integer = objFol.SubFolders.Count
            Catch ex As Exception
                Return 0
            End Try
            Try
                Dim fileCount As Integer = objFol.Files.Count
            Catch ex As Exception
                Return 0
            End Try
            ' When Folder.Size throws, the size is summed instead: each subfolder's own Size, or a
            ' recursive call when that also throws, plus every file whose Size can be read.
            ' Unreadable files add nothing.
            Try
                folderSize = objFol.Size
            Catch ex As Exception
                For Each fol As IWshRuntimeLibrary.Folder In objFol.SubFolders
                    Try
                        folderSize += fol.Size
                    Catch ex2 As Exception
                        folderSize += GetFolderSize(fol.Path)
                    End Try
                Next
                For Each uFile As IWshRuntimeLibrary.File In objFol.Files
                    Try
                        folderSize += uFile.Size
                    Catch ex2 As Exception
                    End Try
                Next
            End Try
        End If
        Return folderSize
    End Function
    'Get full resource path.
    Public Function GetResFullPath(ByVal item As String) As String
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        ' Items read "path ~ kind ~ size", with the separator padded by spaces. "A ~ B ~ C ~ D"
        ' returns "A ~ B".
        Dim resPath As String = item.Substring(0, item.LastIndexOf(" " & My.Settings.separator & " "))
        resPath = resPath.Substring(0, resPath.LastIndexOf(" " & My.Settings.separator & " "))
        Return resPath
    End Function
    'Replace the delimiters of a checked resource's row
    Public Function GetItemWithNewSeparator(ByVal item As String, ByVal oldSeparator As String) As String
        ' The same error switch applies. If oldSeparator does not occur in the row, LastIndexOf
        ' returns -1 and the following Substring calls throw.
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        ' The +3 skips space, separator and space, assuming a one-character separator. Only the
        ' last two separators are rewritten; any inside the path keep the old one.
        Dim size As String = item.Substring(item.LastIndexOf(" " & oldSeparator & " ") + 3)
        Dim pathAndKind As String = item.Substring(0, item.LastIndexOf(" " & oldSeparator & " "))
        Dim kind As String = pathAndKind.Substring(pathAndKind.LastIndexOf(" " & oldSeparator & " ") + 3)
        Dim resPath As String = pathAndKind.Substring(0, pathAndKind.LastIndexOf(" " & oldSeparator & " "))
        ' Rebuilds the row with the current separator. Example: old "|" and current "~" turn "C:\x
        ' | Folder | 12 KB" into "C:\x ~ Folder ~ 12 KB".
        Return resPath & " " & My.Settings.separator & " " & kind & " " & My.Settings.separator & " " & size
    End Function
    'Return translated text by LangElement("?") e.g. Localize("single_user")
    Public Function Localize(ByVal entry As String) As String
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        ' Keys are lower-cased and looked up as child elements of LangElement. A missing key
        ' returns the key itself, so the UI shows the key instead of a blank.
        If LangElement(entry.ToLower) IsNot Nothing Then
            Return LangElement(entry.ToLower).GetAttribute("text")
        Else
            Return entry
        End If
    End Function
    'Reload all interfaces whenever language changed.
    Public Sub ReloadInterfacesWithLang()
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        'Reload all interfaces whenever language changed.
        About.Dispose()
        About = Nothing
        Splash.Dispose()
        Splash = Nothing
        Options.Dispose()
        Options = Nothing
        Main.LoadLangText()
        ' The license label is localized too, so it is set again after the language changes.
        DisplayLicense(Main)
    End Sub
    'My customized openres method
    Public Sub OpenRes(ByVal uri As String)
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        ' Quotes are removed from the target so it cannot end the quoted argument early; explorer
        ' then opens it with its associated handler.
        Shell("explorer """ & uri.Replace("""", String.Empty) & """")
    End Sub
    'Wait for long period of time.
    Public Sub WaitPrompt(ByVal prompt As String, ByRef f As Form, ByRef l As Label)
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        ' Disables the form and centres the label in its client area. Example: a client width of
        ' 600 and a label width of 200 put the label at x = 200. Refresh repaints now, before the
        ' long task starts.
        Cursor.Current = Cursors.WaitCursor
        f.Enabled = False
        l.Visible = True
        l.Text = prompt
        l.Location = New Point((f.ClientSize.Width - l.Width) / 2, (f.ClientSize.Height - l.Height) / 2)
        l.BringToFront()
        f.Refresh()
    End Sub
    'Things to do after wait prompt.
    Public Sub AfterPrompt(ByRef f As Form, ByRef l As Label)
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        ' Undoes WaitPrompt; if this is not called, the form stays disabled.
        Cursor.Current = Cursors.Default
        l.Visible = False
        f.Enabled = True
    End Sub
    'Purchase
    Public Sub Purchase(Optional ByVal bPiao As Boolean = False)
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        ' German, simplified and traditional Chinese each have their own order link; any other
        ' language uses the default link. With bPiao set, "source=ui" in the link becomes
        ' "source=bpiao".
        Select Case My.Settings.lang
            Case "de"
                OpenRes(My.Settings.u_order_de.Replace("source=ui", IIf(bPiao, "source=bpiao", "source=ui").ToString))
            Case "sc"
                OpenRes(My.Settings.u_order_sc.Replace("source=ui", IIf(bPiao, "source=bpiao", "source=ui").ToString))
            Case "tc"
                OpenRes(My.Settings.u_order_tc.Replace("source=ui", IIf(bPiao, "source=bpiao", "source=ui").ToString))
            Case Else
                OpenRes(My.Settings.u_order.Replace("source=ui", IIf(bPiao, "source=bpiao", "source=ui").ToString))
        End Select
    End Sub
    'Prompt to purchase, then quit.
    Public Sub VGetFileSize()
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        ' Purchase opens only when the box returns Yes; the process then ends whatever the answer.
        If MsgBox(Localize("bpiao"), MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.OkCancel + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, EFN) = MsgBoxResult.Yes Then
            Purchase(True)
        End If
        End
        Application.Exit()
    End Sub
End Module
