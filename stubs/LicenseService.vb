' Stand-in for the maker's licence service, which is not rebuilt here: it refuses every key and
' sets no licence field.
Public Module LicenseService
    ''' <summary>
    ''' Verifies a licence key for a product; an empty result means accepted. This stand-in always
    ''' answers "ERR_KEY".
    ''' </summary>
    Public Function VerifyLicense(ByVal key As String, ByVal product As String, ByRef company As String, ByRef user As String, ByRef type As String, ByRef pcs As String, ByRef expire As String) As String
        Return "ERR_KEY"
    End Function
End Module
