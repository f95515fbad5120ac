Imports TSSFL.Utility.General

Public Class About
#Region "Procedures"
    Private Sub LoadLicense()
        ' Errors are skipped only when startPath does not end in "Debug", so debug runs still
        ' raise exceptions.
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' An empty licenseType means a trial.
        If licenseType.Length > 0 Then
            '' Full
            lLicensed.Text = Localize("licensed_to")
            ' SG, PS and HM prefer the user name and fall back to the company if it is blank. TM
            ' and EP reverse this. Any other non-empty type leaves lCUName unchanged but still
            ' colours it green.
            If InStrings(licenseType, "SG", "PS", "HM") Then
                lCUName.Text = licUser
                If lCUName.Text.Trim.Length < 1 Then lCUName.Text = licCompany
            ElseIf InStrings(licenseType, "TM", "EP") Then
                lCUName.Text = licCompany
                If lCUName.Text.Trim.Length < 1 Then lCUName.Text = licUser
            End If
            lCUName.ForeColor = Color.FromArgb(0, 174, 29)
            lLicenseType.ForeColor = Color.FromArgb(0, 174, 29)
        Else
            '' Trial
            lLicensed.Text = Localize("trial_version")
            lCUName.Text = Localize("ot_limit")
            lCUName.ForeColor = Color.FromArgb(243, 82, 37)
            lLicenseType.ForeColor = Color.FromArgb(243, 82, 37)
        End If
        DisplayLicense(Me)
    End Sub
    Private Sub Pictures_Click(sender As Object, e As EventArgs) Handles pbProdLogo.Click, pbCompLogo.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' The company logo is told apart from the product logo only by the control's Name.
        If CType(sender, Control).Name = "pbCompLogo" Then
            Select Case My.Settings.lang
                Case "de"
                    OpenRes(My.Settings.u_company_de)
                Case "fr"
                    OpenRes(My.Settings.u_company_fr)
                Case "sc"
                    OpenRes(My.Settings.u_company_sc)
                Case "tc"
                    OpenRes(My.Settings.u_company_tc)
                Case Else
                    OpenRes(My.Settings.u_company)
            End Select
        Else
            ' There is no "fr" case here, so French uses the default u_home.
            Select Case My.Settings.lang
                Case "de"
                    OpenRes(My.Settings.u_home_de)
                Case "sc"
                    OpenRes(My.Settings.u_home_sc)
                Case "tc"
                    OpenRes(My.Settings.u_home_tc)
                Case Else
                    OpenRes(My.Settings.u_home)
            End Select
        End If
    End Sub
#End Region
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not startPath Like "*Debug" Then On Error Resume Next
        Me.Text = Localize("about") & EFN
        lMember.Text = Localize("twes")
        lVer.Text = Localize("version") & MAIN_VER & " (" & Localize("build") & BUILD_VER & ")"
        lCopyright.Text = Localize("copyright") & copyright & " ZaldaNor Software Limited. " & Localize("rights")
        tt.SetToolTip(pbCompLogo, Localize("comp_home"))
        tt.SetToolTip(pbProdLogo, Localize("prod_home"))
        LoadLicense()
    End Sub

    Public Sub New()
        InitializeComponent()
        ' This right-aligns the company logo inside p with a 3-pixel margin. It must run after
        ' InitializeComponent so the sizes exist.
        pbCompLogo.Left = p.Width - pbCompLogo.Width - 3
    End Sub
End Class
