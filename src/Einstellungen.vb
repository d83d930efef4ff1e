''' <summary>
''' Settings from c:\david\sono\sono-zenravik.ini with their defaults, the arguments of the
''' practice system and the state of the session, shared by Form1 and Eingabebox.
''' </summary>
Module Einstellungen
    Public wshshell As Object
    Public iview As String = "c:\programme\irfanview\i_view32.exe"
    Public videoprg As String = "c:\programme\amcap\amcap.exe"
    Public sonotemp As String = "c:\david\sono\temp\"
    Public zielpfad As String = "c:\david\"
    Public testmode As String = "0"
    Public ivsnap As String = "STRG+F11"
    Public fussk As String = "STRG+F12"
    Public videoprgnam As String = ""
    Public patnr As String = ""
    Public datform As String = ""
    Public datregel As String = ""
    Public sonobildnam As String = ""
    Public procname As String = ""
End Module
