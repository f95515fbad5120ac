' A dialog for the tree font, the toolbar side, the path separator and two check-box flags. It
' previews font and toolbar changes as the user picks them and persists everything through
' My.Settings on save. On load it localizes and lays out the controls, then copies the stored
' settings into them while _inLoad is set, so the preview handlers stay quiet. Closing reapplies
' the stored toolbar and font, which undoes any preview that was never saved.
Imports System.Drawing.Text

Public Class Options
    ''' <summary>
    ''' Set only while LoadSettings fills the controls, so the SelectedIndexChanged handlers skip
    ''' their live preview during that time.
    ''' </summary>
    Private _inLoad As Boolean

    Sub New()
        ' Errors are suppressed only when Declarer.startPath does not end with "Debug", so in a
        ' Debug run they surface.
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LoadFonts()
    End Sub

    Private Sub Me_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next

        ' After a save these match the chosen values; after a cancel they restore the pre-preview
        ' look.
        SelfService.AdjustToolbar(My.Settings.toolbarLocation)
        SelfService.SetTreeFont(My.Settings.fontName, My.Settings.fontSize)
    End Sub

    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        LoadLangText()
        LoadSettings()
    End Sub

    Private Sub LoadFonts()
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        Dim installedFontCollection As New InstalledFontCollection

        ' Get the array of FontFamily objects.
        Dim fontFamilies() = installedFontCollection.Families

        ' Cleared first so the list holds only the families installed now.
        cbFontName.Items.Clear()

        For Each FontFamily As FontFamily In fontFamilies
            cbFontName.Items.Add(FontFamily.Name)
        Next
    End Sub

    Private Sub LoadSettings()
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        _inLoad = True

        cbFontName.Text = My.Settings.fontName
        cbSize.Text = My.Settings.fontSize.ToString

        ' Maps the stored one-letter code to its localized caption; any other code leaves
        ' cbLocation unchanged.
        Select Case My.Settings.toolbarLocation
            Case "T"
                cbLocation.Text = SelfService.Localize("top")
            Case "B"
                cbLocation.Text = SelfService.Localize("bottom")
            Case "L"
                cbLocation.Text = SelfService.Localize("left1")
            Case "R"
                cbLocation.Text = SelfService.Localize("right1")
        End Select


        cbSeparator.Text = My.Settings.separator
        cbCD.Checked = My.Settings.cd
        cbNet.Checked = My.Settings.net

        _inLoad = False
    End Sub

    Private Sub bSave_Click(sender As System.Object, e As System.EventArgs) Handles bSave.Click
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        ' The old values are captured before being overwritten, so that after Save the code can
        ' tell which settings actually changed.
        Dim fontNameOriginal = My.Settings.fontName
        Dim fontSizeOriginal = My.Settings.fontSize
        Dim separatorOriginal = My.Settings.separator
        Dim cdOriginal = My.Settings.cd
        Dim netOriginal = My.Settings.net

        My.Settings.fontName = cbFontName.Text
        My.Settings.fontSize = CInt(cbSize.Text)

        ' The reverse of the mapping in LoadSettings; text matching none of the captions keeps the
        ' previous toolbarLocation.
        Select Case cbLocation.Text
            Case SelfService.Localize("top")
                My.Settings.toolbarLocation = "T"
            Case SelfService.Localize("bottom")
                My.Settings.toolbarLocation = "B"
            Case SelfService.Localize("left1")
                My.Settings.toolbarLocation = "L"
            Case SelfService.Localize("right1")
                My.Settings.toolbarLocation = "R"
        End Select

        My.Settings.separator = cbSeparator.Text
        My.Settings.cd = cbCD.Checked
        My.Settings.net = cbNet.Checked

        My.Settings.Save()

        ' The font is reapplied only when its name or size changed.
        If fontNameOriginal <> My.Settings.fontName OrElse fontSizeOriginal <> My.Settings.fontSize Then
            SelfService.SetTreeFont(My.Settings.fontName, My.Settings.fontSize)
        End If

        If separatorOriginal <> My.Settings.separator _
                OrElse cdOriginal <> My.Settings.cd _
                OrElse netOriginal <> My.Settings.net Then
            ' Separator and flag changes take effect only after the main tree is cleared and
            ' Main's load runs again, and only if the user confirms.
            If MsgBox(SelfService.Localize("reload5"), MsgBoxStyle.OkCancel Or MsgBoxStyle.Question) = MsgBoxResult.Ok Then
                Main.tv.Nodes.Clear()
                Main.Me_Load(Main, New System.EventArgs)
                If separatorOriginal <> My.Settings.separator Then
                    ' Walks downward and stops at index 1, so item 0 is never rewritten; with
                    ' three items, indices 2 and 1 are converted from the old separator.
                    For i = Main.lbCRS.Items.Count - 1 To 1 Step -1
                        Main.lbCRS.Items(i) = SelfService.GetItemWithNewSeparator(Main.lbCRS.Items(i).ToString, separatorOriginal)
                    Next i
                End If
            End If
        End If
        MsgBox(SelfService.Localize("save_succ"), vbInformation)

        Close()
    End Sub

    Private Sub cb_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbFontName.SelectedIndexChanged, cbSize.SelectedIndexChanged
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        If _inLoad Then Exit Sub
        SelfService.SetTreeFont(cbFontName.Text, CInt(cbSize.Text))
    End Sub

    Private Sub cbLocation_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbLocation.SelectedIndexChanged
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        If _inLoad Then Exit Sub
        ' Nested IIf maps the caption to a code, and anything other than top, bottom or left
        ' yields "R"; IIf returns Object, hence ToString.
        SelfService.AdjustToolbar(IIf(cbLocation.Text = SelfService.Localize("top"), "T", IIf(cbLocation.Text = SelfService.Localize("bottom"), "B", IIf(cbLocation.Text = SelfService.Localize("left1"), "L", "R"))).ToString)
    End Sub

    Private Sub bReset_Click(sender As System.Object, e As System.EventArgs) Handles bReset.Click
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        ' Only the controls are reset; nothing is stored until Save.
        cbFontName.Text = "Segoe UI"
        cbSize.Text = DefaultFontSize.ToString
        cbLocation.Text = SelfService.Localize("top")
        cbSeparator.Text = "~"
        cbCD.Checked = False
        cbNet.Checked = False
    End Sub

    Private Sub LoadLangText()
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next

        ' The form's and each control's AccessibleDescription serves as the localization key; only
        ' direct children of the form are visited, and empty or missing keys are skipped.
        Text = SelfService.Localize(AccessibleDescription)

        For Each c As Control In Controls
            If c.AccessibleDescription IsNot Nothing Then If c.AccessibleDescription.Length > 0 Then c.Text = SelfService.Localize(c.AccessibleDescription)
        Next

        cbLocation.Items.Clear()
        cbLocation.Items.Add(SelfService.Localize("top"))
        cbLocation.Items.Add(SelfService.Localize("bottom"))
        cbLocation.Items.Add(SelfService.Localize("left1"))
        cbLocation.Items.Add(SelfService.Localize("right1"))

        ' Right-aligns the three labels on the widest one: widths 60, 80 and 70 give wMax 80,
        ' lFont.Left 29 and a right edge of 89, and the combos start at 98.
        Dim wMax As Integer = lFont.Width
        If lLoc.Width > wMax Then wMax = lLoc.Width
        If lSeparator.Width > wMax Then wMax = lSeparator.Width

        lFont.Left = wMax - lFont.Width + 9
        lLoc.Left = wMax - lLoc.Width + 9
        lSeparator.Left = wMax - lSeparator.Width + 9

        cbFontName.Left = wMax + 18
        cbSize.Left = cbFontName.Left + cbFontName.Width + 9
        cbLocation.Left = cbFontName.Left
        cbSeparator.Left = cbFontName.Left

        ' The width ends 9 pixels past cbLocation and the height 9 pixels below bClose.
        ClientSize = New Size(cbLocation.Width + cbLocation.Left + 9, bClose.Top + bClose.Height + 9)

        ' Lays out the check boxes and buttons right to left from the client edge, with 9-pixel
        ' gaps.
        cbNet.Left = ClientSize.Width - 9 - cbNet.Width
        cbCD.Left = cbNet.Left - 9 - cbCD.Width
        bClose.Left = ClientSize.Width - 9 - bClose.Width
        bReset.Left = bClose.Left - 9 - bReset.Width
        bSave.Left = bReset.Left - 9 - bSave.Width
    End Sub
End Class
