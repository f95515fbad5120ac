Namespace My
    ' The following events are available for MyApplication:
    ' Startup: Raised when the application starts, before the startup form is created.
    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            UpgradeSettings()
            ' A stored key is verified off the UI thread; Main's tBg shows the licence once verifiedKey is set.
            If My.Settings.key.Length > 0 Then
                Dim th As New Threading.Thread(AddressOf VerifyStoredKey)
                th.IsBackground = True
                th.Start()
            End If
        End Sub

        ''' <summary>
        ''' Verifies My.Settings.key and sets verifiedKey when the key is accepted.
        ''' </summary>
        Private Shared Sub VerifyStoredKey()
            If VerifyLicense(My.Settings.key, "1TP", licCompany, licUser, licenseType, licensedPCs, licExpire).Length < 1 Then verifiedKey = True
        End Sub

    End Class
End Namespace
