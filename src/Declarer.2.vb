' Holds shared application state: license details, a shared XML document and element, version
' constants and the display names of the supported interface languages. The string and Boolean
' fields start empty or False until other code assigns them, so readers must handle those initial
' values.
Imports System.Xml

Public Module Declarer
    Public startPath As String = String.Empty
    Public verifiedKey As Boolean = False
    Public licenseType As String = String.Empty
    Public licensedPCs As String = String.Empty
    Public licUser As String = String.Empty
    Public licCompany As String = String.Empty
    Public licExpire As String = String.Empty
    Public xdL As New XmlDocument
    Public xeL As XmlElement
    ''' <summary>
    ''' Evaluated once, when the module is first accessed, so the year part reflects the clock at
    ''' that moment.
    ''' </summary>
    Public copyright As String = "2009-" & Now.Year.ToString
    Public Const MAIN_VER As String = "6.0"
    Public Const BUILD_VER As String = "046"
    Public Const EFN As String = "1Tree Pro"
    Public Const BS = 9
    ''' <summary>
    ''' Each constant holds a language's name written in that language.
    ''' </summary>
    Public Const DA_L = "Dansk"
    Public Const DE_L = "Deutsch"
    Public Const EN_L = "English"
    Public Const ES_L = "Español"
    Public Const FR_L = "Français"
    Public Const HU_L = "Magyar"
    Public Const NO_L = "Norsk"
    Public Const PL_L = "Polski"
    Public Const SL_L = "Slovenščina"
    Public Const SV_L = "Svenska"
    Public Const TR_L = "Türkçe"
    Public Const RU_L = "Русский"
    Public Const UK_L = "Українська"
    Public Const SC_L = "简体中文"
    Public Const TC_L = "繁體中文"
    Public Const AR_L = "العربية"
End Module
