Imports System.Runtime.InteropServices

''' <summary>
''' The maker's utility module: general helpers and ini file reading, used by About, Splash and Main.
''' </summary>
Namespace TSSFL.Utility

    Public Module General
        <DllImport("shell32.dll", CharSet:=CharSet.Unicode)>
        Private Function SHObjectProperties(ByVal hwnd As IntPtr, ByVal shopObjectType As Integer, ByVal pszObjectName As String, ByVal pszPropertyPage As String) As Boolean
        End Function

        ''' <summary>
        ''' True when value equals one of the given strings, e.g. InStrings("PS", "SG", "PS", "HM").
        ''' </summary>
        Public Function InStrings(ByVal value As String, ByVal ParamArray values As String()) As Boolean
            Return Array.IndexOf(values, value) >= 0
        End Function

        ''' <summary>
        ''' Opens a folder or opens/runs a file with its default handler, as the shell does.
        ''' </summary>
        Public Sub ExecFileFolder(ByVal path As String)
            Process.Start("explorer", """" & path.Replace("""", String.Empty) & """")
        End Sub

        ''' <summary>
        ''' Shows the Windows shell's Properties dialog of a file or folder, owned by the window handle.
        ''' </summary>
        Public Sub ShowProperty(ByVal handle As IntPtr, ByVal path As String)
            ' 2 = SHOP_FILEPATH
            SHObjectProperties(handle, 2, path, Nothing)
        End Sub
    End Module

    Public Module TFile
        ''' <summary>
        ''' Reads key's value from [section] of an ini file; empty when the file, section or key is missing.
        ''' </summary>
        Public Function ReadIni(ByVal file As String, ByVal section As String, ByVal key As String) As String
            If Not IO.File.Exists(file) Then Return String.Empty
            Dim inSection As Boolean
            For Each line As String In IO.File.ReadAllLines(file)
                line = line.Trim
                If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                    inSection = String.Equals(line.Substring(1, line.Length - 2).Trim, section, StringComparison.OrdinalIgnoreCase)
                ElseIf inSection AndAlso line.Contains("=") Then
                    If String.Equals(line.Substring(0, line.IndexOf("=")).Trim, key, StringComparison.OrdinalIgnoreCase) Then
                        Return line.Substring(line.IndexOf("=") + 1).Trim
                    End If
                End If
            Next
            Return String.Empty
        End Function
    End Module

End Namespace
