''' <summary>
''' Code half of the Preferences dialog whose controls the designer file builds.
''' </summary>
Public Class Options

    Private _inLoad As Boolean

End Class
