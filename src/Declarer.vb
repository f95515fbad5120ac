Imports System.Xml

''' <summary>
''' Constants and state shared by all forms. Language names are written in their own language.
''' </summary>
Public Module Declarer
    '-----PUBLIC CONSTS-----
    '1. major version
    Public Const MAIN_VER As String = "7.1"
    '2.0 - build stamp
    Public Const BUILD_VER As String = "050"
    '3.1 - effective file name
    Public Const EFN As String = "1Tree Pro"
    '4.4 - basic size
    Public Const DefaultFontSize As Integer = 9
    '5.1 - czech language
    Public Const CS_L As String = "Čeština"
    '5.2 - danish language
    Public Const DA_L As String = "Dansk"
    '5.3 - german languge
    Public Const DE_L As String = "Deutsch"
    '5.4 - english language
    Public Const EN_L As String = "English"
    '5.5 - spanish language
    Public Const ES_L As String = "Español"
    '5.6 - french language
    Public Const FR_L As String = "Français"
    '5.7 - italian language
    Public Const IT_L As String = "Italiano"
    '5.8 - magyar language
    Public Const HU_L As String = "Magyar"
    '5.9 - norwegian language
    Public Const NO_L As String = "Norsk"
    '5.10 - polish language
    Public Const PL_L As String = "Polski"
    '5.11 - slovene language
    Public Const SL_L As String = "Slovenščina"
    '5.12 - swedish language
    Public Const SV_L As String = "Svenska"
    '5.13 - turkish language
    Public Const TR_L As String = "Türkçe"
    '5.14 -'5.17 - more languages
    Public Const RU_L As String = "Русский"
    Public Const UK_L As String = "Українська"
    Public Const SC_L As String = "简体中文"
    Public Const TC_L As String = "繁體中文"
    Public Const AR_L As String = "العربية"
    '-----PUBLIC VARIABLES-----
    '1. application start path
    Public startPath As String = String.Empty
    '2.1 Verified key
    Public verifiedKey As Boolean = False
    '2.2 License type
    Public licenseType As String = String.Empty
    '2.3 Licensed PCs
    Public licensedPCs As String = String.Empty
    '3.Xmldocument
    Public LangDocument As New XmlDocument()
    ''' <summary>
    ''' Set by the Splash constructor; Localize reads translations from it.
    ''' </summary>
    Public LangElement As XmlElement
    '3.X lic includes
    Public licUser As String = String.Empty
    Public licCompany As String = String.Empty
    Public licExpire As String = String.Empty
    '4 copyright
    Public copyright As String = "2009-" & Now.Year.ToString
End Module
