''' <summary>
''' Provides two independent helpers. One checks for updates by comparing a version string fetched
''' from a configured web address with the shared version constant, and may end the application. The
''' other totals a folder's size through the Windows Script Host file-system object, using recursion
''' when a size can't be read directly.
''' </summary>
Module SelfService

    ''' <summary>
    ''' With silent set, only the new-version prompt can appear; failures and an up-to-date result
    ''' show nothing.
    ''' </summary>
    Public Sub CheckLatestVer(Optional ByVal silent As Boolean = False)
        Dim webVer As String = String.Empty
        Dim mySource As New Net.WebClient()
        Dim errMsg As String = ML("cannot_connect") & vbCrLf & vbCrLf & ML("set_proxy")
        Try
            ' Any network or address failure throws here and reaches the catch, which reports it
            ' the same way as a malformed reply.
            webVer = mySource.DownloadString(My.Settings.u_ver)
            ' Only a reply of 3 to 9 characters is treated as a version; an empty reply or a long
            ' page counts as a connection problem.
            If webVer.Length > 2 AndAlso webVer.Length < 10 Then
                ' Plain string inequality, so any different value, older or newer, triggers the
                ' update prompt.
                If webVer <> MAIN_VER Then
                    If MsgBox(ML("new_ver_found"), MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.MsgBoxSetForeground) = MsgBoxResult.Ok Then
                        ' The "sc" and "tc" languages get their own update pages; every other
                        ' language uses the default page.
                        Select Case My.Settings.lang
                            Case "sc"
                                OpenRes(My.Settings.u_updates_sc)
                            Case "tc"
                                OpenRes(My.Settings.u_updates_tc)
                            Case Else
                                OpenRes(My.Settings.u_updates)
                        End Select
                        OpenRes(My.Settings.u_package)
                        ' The application exits right after opening both resources instead of
                        ' returning to the caller.
                        Application.Exit()
                    End If
                Else
                    If Not silent Then
                        MsgBox(ML("no_new_ver"), MsgBoxStyle.Information)
                    End If

                End If
            Else
                If Not silent Then
                    MsgBox(errMsg, MsgBoxStyle.Exclamation)
                End If
            End If
        Catch ex As Exception
            If Not silent Then
                MsgBox(errMsg, MsgBoxStyle.Exclamation)
            End If
        End Try
    End Sub

    ''' <summary>Return a directory's size in bytes.</summary>
    ''' <param name="dirPath">Folder/drive to examine</param>
    Public Function GetFolderSize(ByVal dirPath As String) As Long
        Dim folderSize As Long
        If FileIO.FileSystem.DirectoryExists(dirPath) Then
            Dim shellObj As New IWshRuntimeLibrary.FileSystemObject
            Dim folderObj As IWshRuntimeLibrary.Folder = shellObj.GetFolder(dirPath)
            Dim resCounter As Int64
            Try
                ' Reading the counts probes access; if either read throws, the function exits and
                ' returns 0.
                resCounter = folderObj.SubFolders.Count
            Catch ex As Exception
                Exit Function
            End Try
            Try
                resCounter = folderObj.Files.Count
            Catch ex As Exception
                Exit Function
            End Try
            Try
                ' Reads the whole tree's size in one call; if that throws, the catch sums the
                ' children instead.
                folderSize = folderObj.Size
            Catch ex As Exception
                For Each subF As IWshRuntimeLibrary.Folder In folderObj.SubFolders
                    Try
                        folderSize += CLng(subF.Size)
                    Catch subEx As Exception
                        ' A subfolder whose size can't be read is measured by recursion, which
                        ' falls back the same way at each level.
                        folderSize += GetFolderSize(subF.Path)
                    End Try
                Next
                For Each subF As IWshRuntimeLibrary.File In folderObj.Files
                    Try
                        ' Files whose size can't be read are skipped, so the total can come out
                        ' low.
                        folderSize += CLng(subF.Size)
                    Catch subEx As Exception

                    End Try
                Next
            End Try
        End If
        ' Stays 0 when the directory doesn't exist.
        Return folderSize
    End Function


End Module
