Imports System.Xml

''' <summary>
''' Constants and state shared by all forms. Language names are written in their own language.
''' </summary>
Public Module Declarer
    '-----PUBLIC CONSTS-----
    'Major version
    Public Const MAIN_VER As String = "7.1"
    'Build stamp
    Public Const BUILD_VER As String = "050"
    'Effective file name
    Public Const EFN As String = "1Tree Pro"
    'Basic font size
    Public Const DefaultFontSize As Integer = 9
    'Czech language
    Public Const CS_L As String = "Čeština"
    'Danish language
    Public Const DA_L As String = "Dansk"
    'German language
    Public Const DE_L As String = "Deutsch"
    'English language
    Public Const EN_L As String = "English"
    'Spanish language
    Public Const ES_L As String = "Español"
    'French language
    Public Const FR_L As String = "Français"
    'Italian language
    Public Const IT_L As String = "Italiano"
    'Hungarian language
    Public Const HU_L As String = "Magyar"
    'Norwegian language
    Public Const NO_L As String = "Norsk"
    'Polish language
    Public Const PL_L As String = "Polski"
    'Slovene language
    Public Const SL_L As String = "Slovenščina"
    'Swedish language
    Public Const SV_L As String = "Svenska"
    'Turkish language
    Public Const TR_L As String = "Türkçe"
    'More languages
    Public Const RU_L As String = "Русский"
    Public Const UK_L As String = "Українська"
    Public Const SC_L As String = "简体中文"
    Public Const TC_L As String = "繁體中文"
    Public Const AR_L As String = "العربية"
    '-----PUBLIC VARIABLES-----
    'Application start path
    Public startPath As String = String.Empty
    'Verified key
    Public verifiedKey As Boolean = False
    'License type
    Public licenseType As String = String.Empty
    'Licensed PCs
    Public licensedPCs As String = String.Empty
    'Language XmlDocument
    Public LangDocument As New XmlDocument()
    ''' <summary>
    ''' Set by the Splash constructor; Localize reads translations from it.
    ''' </summary>
    Public LangElement As XmlElement
    'License details
    Public licUser As String = String.Empty
    Public licCompany As String = String.Empty
    Public licExpire As String = String.Empty
    'Copyright
    Public copyright As String = "2009-" & Now.Year.ToString
End Module
