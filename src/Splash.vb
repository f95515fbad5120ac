' Loads the language file in its constructor, filling the shared LangDocument and LangElement that
' Localize reads, so this form must be built before any translated text is requested. On load it
' places itself on screen and starts a background thread. While the form is visible, that thread
' advances the progress label's arrows, sending each change to the form's thread.
Imports System.Threading

Public Class Splash

    Private Sub Me_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        On Error Resume Next
        ' The form follows the picture's size, and the label is kept 2 pixels wider than the form.
        Me.Size = pbSplash.Size
        lProgress.Width = Me.Size.Width + 2
    End Sub
    Public Sub New()
        ' Errors are swallowed here unconditionally because startPath, which the Debug check
        ' reads, is not set until the next statements.
        On Error Resume Next
        InitializeComponent()
        startPath = Application.StartupPath
        'Load language XmlDocument
        If My.Settings.lang.Length < 1 Then
            ' When no language is stored yet, the code is read from lang.ini and saved, so later
            ' starts use the stored value.
            My.Settings.lang = TSSFL.Utility.TFile.ReadIni(startPath & "\lang.ini", "Language", "lang")
            My.Settings.Save()
        End If
        ' Loads langs\<code>.xml; its LANG_TEXT element holds the entries that Localize looks up.
        LangDocument.Load(startPath & "\langs\" & My.Settings.lang & ".xml")
        LangElement = LangDocument("LANG_TEXT")

    End Sub
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        ' The spare width and height are scaled by 0.382, placing the form above and left of
        ' centre. Example: a 1920-pixel working width and a 400-pixel form give Left ≈ 581.
        Me.Left = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width - Me.Width) * 0.382
        Me.Top = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height - Me.Height) * 0.382
        lProgress.Text = Localize("computing1")
        Dim th As New Threading.Thread(AddressOf ShowProgress)
        th.Start()
    End Sub
    Private Sub ShowProgress()
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If
        Do While Me.Visible
            ' The label belongs to the form's thread, so the text is changed there.
            Me.BeginInvoke(New MethodInvoker(Sub()
                ' Each tick matches the label to one step and moves it on, going from six arrows
                ' back to one. Text that matches no step is left unchanged.
                Select Case lProgress.Text
                    Case Localize("computing1")
                        lProgress.Text = Localize("computing1") & " >"
                    Case Localize("computing1") & " >"
                        lProgress.Text = Localize("computing1") & " > >"
                    Case Localize("computing1") & " > >"
                        lProgress.Text = Localize("computing1") & " > > >"
                    Case Localize("computing1") & " > > >"
                        lProgress.Text = Localize("computing1") & " > > > >"
                    Case Localize("computing1") & " > > > >"
                        lProgress.Text = Localize("computing1") & " > > > > >"
                    Case Localize("computing1") & " > > > > >"
                        lProgress.Text = Localize("computing1") & " > > > > > >"
                    Case Localize("computing1") & " > > > > > >"
                        lProgress.Text = Localize("computing1") & " >"
                End Select
            End Sub))
            ' At 400 ms per step, one cycle of six steps takes about 2.4 seconds.
            Thread.Sleep(400)
        Loop
    End Sub
End Class
