Option Compare Text
Option Strict Off
Option Explicit On
''' <summary>
''' Holds program-wide shared state. Members of a Module are reachable from anywhere without
''' qualification, which is how QuadeRex.GetWebRequest reads the proxy settings.
''' </summary>
Module modGlobals
    Public aktfrmHaupt As frmHaupt

    Public strSYSArbeitsplatz As String
    Public strAKTGuid As String
    Public strSYSQuadeRexVersion As String = "1.0.02"
    Public dblSoftwareVersion As Double = 1.0
    ''' <summary>
    ''' This value is rewritten in place by GetWebRequest when it lacks a scheme.
    ''' </summary>
    Public strSYSProxyServer As String
    Public strSYSProxyUser As String
    Public strSYSProxyPassword As String
    Public strSYSProxyDomain As String
    ''' <summary>
    ''' An Int16 despite its prefix. The default 0 selects the "Anonymous" scheme name in
    ''' GetWebRequest.
    ''' </summary>
    Public strSYSProxyAuthType As Int16 = 0
    Public strSYSMachineID As String
    Public strSYSAppKunde As String
    Public strSYSAppOrt As String
    Public strSYSAppLizenzkey As String
    Public strSYSAppRegistrierkey As String
    Public strSYSAppFreischaltkey As String
    Public intSYSAppLizenzart As Long
    Public intSYSAppIDINTApplication As Long
    Public intSYSAppLizenznummer As Long
    Public strSYSAppIDAppLizenzen As String
    Public bolSYSAppLizenzGueltig As Boolean = False

    ''' <summary>
    ''' The per-machine data folder. The connection strings below concatenate it once, when the
    ''' module initializes.
    ''' </summary>
    Public strSYSDBPfad As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\RENBEDORPruef"
    ''' <summary>
    ''' Because the string is built at initialization, changing strSYSDBPfad later does not change
    ''' it. The read variant adds Mode=Read|Share Exclusive.
    ''' </summary>
    Public strConnectionRead As String = "Provider='Microsoft.Jet.OLEDB.4.0';Jet OLEDB:Database Password='<DB_PASSWORD>';Jet OLEDB:Database Locking Mode=0;Mode=Read|Share Exclusive;Data Source='" & strSYSDBPfad & "\RENBEDORPruef.fgd';"
    Public strConnectionWrite As String = "Provider='Microsoft.Jet.OLEDB.4.0';Jet OLEDB:Database Password='<DB_PASSWORD>';Jet OLEDB:Database Locking Mode=0;Data Source='" & strSYSDBPfad & "\RENBEDORPruef.fgd';"

    ''' <summary>
    ''' The per-user folder, used by the two user connection strings in the same way as the machine
    ''' folder.
    ''' </summary>
    Public strSYSDBUserPfad As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\RENBEDORPruef"
    Public strConnectionUserRead As String = "Provider='Microsoft.Jet.OLEDB.4.0';Jet OLEDB:Database Password='<DB_PASSWORD>';Jet OLEDB:Database Locking Mode=0;Mode=Read|Share Exclusive;Data Source='" & strSYSDBUserPfad & "\RENBEDORPruefUser.fgd';"
    Public strConnectionUserWrite As String = "Provider='Microsoft.Jet.OLEDB.4.0';Jet OLEDB:Database Password='<DB_PASSWORD>';Jet OLEDB:Database Locking Mode=0;Data Source='" & strSYSDBUserPfad & "\RENBEDORPruefUser.fgd';"

    ''' <summary>
    ''' If(...) falls back only when the variable is Nothing. A variable set to an empty string is
    ''' used as it stands, whereas the QuadeRex constructor treats an empty value as unset.
    ''' </summary>
    Public strSYSUpdateGetFile As String = If(Environment.GetEnvironmentVariable("RENBEDOR_GETFILE_URL"), "http://www.vendor.example/RENBEDORPruef/getit.aspx")
    Public strSYSUpdateDatei As String = "RENBEDORPruefUpdate.exe"
    Public strSYSDirectoryProtokolle As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\RENBEDORPruef\Protokolle"


    'Ist Benmer bei "Administrator" 
    Public bolSYSInAdminGroup As Boolean = False
    Public bolSYSRunAsAdmin As Boolean = False
    Public bolSYSIsElevated As Boolean = False
    Public bolSYSIntegrityLevel As String = ""

    Public bolSYSKnotenGetOpen As Boolean

    Public bolSYSSPlashClose As Boolean = False


    ''' <summary>
    ''' The tables stay Nothing until other code assigns them.
    ''' </summary>
    Public dtProxy As DataTable
    Public dtAppLizenzen As DataTable
    Public dtAppLizenzenArtikel As DataTable
    Public dtPruefbuch As DataTable
    Public dtProjekte As DataTable
End Module
