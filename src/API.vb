''' <summary>
''' Gathers the program's native entry points and shared objects in one place: Windows directory and
''' file-attribute calls from kernel32, shell special-folder identifiers, and Declare bindings into
''' liniv.dll, NivFG.dll and koordtrans.dll. Each binding maps a VB name to a stdcall-decorated
''' export, so the parameter list must match the native signature byte for byte. Every ByRef Integer
''' or Double goes across as a pointer, so the DLL can write results back into the caller's
''' variables. The module also holds the shared Ini, Versionen and objVerfahren instances, which any
''' code in the program can reach without qualification.
''' </summary>
Module API

    ''' <summary>
    ''' The % suffix makes the return type Integer. lpBuffer must already hold at least nSize
    ''' characters, because the API writes the path into that space and returns its length.
    ''' </summary>
    Public Declare Function GetWindowsDirectory% Lib "kernel32" Alias "GetWindowsDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Integer)
    ''' <summary>
    ''' Uses the same buffer contract as GetWindowsDirectory: pass a preallocated string and its
    ''' capacity, then cut the result to the returned length.
    ''' </summary>
    Public Declare Function GetSystemDirectory Lib "kernel32" Alias "GetSystemDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Integer) As Integer

    '' Versteckte Dateien ausblenden (Anfang)
    Public Declare Function GetFileAttributes Lib "kernel32" Alias "GetFileAttributesA" (ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' dwFileAttributes replaces the whole attribute set. To change a single flag, read the current
    ''' value with GetFileAttributes, adjust that bit, and write the combined value back.
    ''' </summary>
    Public Declare Function SetFileAttributes Lib "kernel32" Alias "SetFileAttributesA" (ByVal lpFileName As String, ByVal dwFileAttributes As Integer) As Integer
    ''' <summary>
    ''' Shell special-folder identifiers occupy the low byte. The gaps, such as &amp;H0C to &amp;H0F
    ''' and &amp;H29, have no constant here.
    ''' </summary>
    Public Const CSIDL_DESKTOP = &H0
    Public Const CSIDL_INTERNET = &H1
    Public Const CSIDL_PROGRAMS = &H2
    Public Const CSIDL_CONTROLS = &H3
    Public Const CSIDL_PRINTERS = &H4
    Public Const CSIDL_PERSONAL = &H5
    Public Const CSIDL_FAVORITES = &H6
    Public Const CSIDL_STARTUP = &H7
    Public Const CSIDL_RECENT = &H8
    Public Const CSIDL_SENDTO = &H9
    Public Const CSIDL_BITBUCKET = &HA
    Public Const CSIDL_STARTMENU = &HB
    Public Const CSIDL_DESKTOPDIRECTORY = &H10
    Public Const CSIDL_DRIVES = &H11
    Public Const CSIDL_NETWORK = &H12
    Public Const CSIDL_NETHOOD = &H13
    Public Const CSIDL_FONTS = &H14
    Public Const CSIDL_TEMPLATES = &H15
    Public Const CSIDL_COMMON_STARTMENU = &H16
    Public Const CSIDL_COMMON_PROGRAMS = &H17
    Public Const CSIDL_COMMON_STARTUP = &H18
    Public Const CSIDL_COMMON_DESKTOPDIRECTORY = &H19
    Public Const CSIDL_APPDATA = &H1A
    Public Const CSIDL_PRINTHOOD = &H1B
    Public Const CSIDL_LOCAL_APPDATA = &H1C
    Public Const CSIDL_ALTSTARTUP = &H1D
    Public Const CSIDL_COMMON_ALTSTARTUP = &H1E
    Public Const CSIDL_COMMON_FAVORITES = &H1F
    Public Const CSIDL_INTERNET_CACHE = &H20
    Public Const CSIDL_COOKIES = &H21
    Public Const CSIDL_HISTORY = &H22
    Public Const CSIDL_COMMON_APPDATA = &H23
    Public Const CSIDL_WINDOWS = &H24
    Public Const CSIDL_SYSTEM = &H25
    Public Const CSIDL_PROGRAM_FILES = &H26
    Public Const CSIDL_MYPICTURES = &H27
    Public Const CSIDL_PROFILE = &H28
    Public Const CSIDL_PROGRAM_FILES_COMMON = &H2B
    Public Const CSIDL_COMMON_TEMPLATES = &H2D
    Public Const CSIDL_COMMON_DOCUMENTS = &H2E
    Public Const CSIDL_COMMON_ADMINTOOLS = &H2F
    Public Const CSIDL_ADMINTOOLS = &H30
    Public Const CSIDL_FLAG_CREATE = &H8000&      ' new for Win2K, or this in to force creation of folder
    Public Const CSIDL_FLAG_DONT_VERIFY = &H4000   ' this combined with CSIDL_ value to return an unverified folder path
    ''' <summary>
    ''' Splitting a combined value: with CSIDL_APPDATA Or CSIDL_FLAG_CREATE = &amp;H801A, the
    ''' expression And CSIDL_FLAG_MASK gives &amp;H8000 (the flags), and And Not CSIDL_FLAG_MASK
    ''' gives &amp;H1A (the folder).
    ''' </summary>
    Public Const CSIDL_FLAG_MASK = &HFF00       ' this masks all the verify/create flags
    '' Ende

    Public Declare Sub L8GROS Lib "liniv.dll" Alias "_L8GROS@20" (ByRef kg As Integer, ByVal zmsg As String, ByVal zmsg_laenge As Integer, ByVal zpfna As String, ByVal zpfna_laenge As Integer)

    '*********************************************************************
    '* NivFG.dll
    '* Unterprogramme zur Programmierschnittstelle (API-Funktionen)
    '* der Funktionsbibliothek "NivFg.dll" sind als Public Sub deklariert
    '*********************************************************************
    Public Declare Sub GetDllVersion Lib "NivFG.dll" Alias "_VERS@4" (ByRef vers As Integer)
    Public Declare Sub GetAnzahlLaender Lib "NivFG.dll" Alias "_NLAND@4" (ByRef nLand As Integer)
    Public Declare Sub GetLaenderkennungen Lib "NivFG.dll" Alias "_KLAND@4" (ByRef Laender As Integer)
    ''' <summary>
    ''' Info is passed ByVal As String, so the DLL writes text into the string's existing storage.
    ''' The caller has to size it beforehand, and lrtn is written back by reference.
    ''' </summary>
    Public Declare Sub GetInfoLand Lib "NivFG.dll" Alias "_ILAND@12" (ByRef Land As Integer, ByVal Info As String, ByRef lrtn As Integer)
    Public Declare Sub GetOrdnungenLand Lib "NivFG.dll" Alias "_KWSTR@12" (ByRef Land As Integer, ByVal Info As String, ByRef lrtn As Integer)
    Public Declare Sub GetFormelZS Lib "NivFG.dll" Alias "_FWSTR@16" (ByRef Land As Integer, ByRef Ordnung As Integer, ByVal Info As String, ByRef lrtn As Integer)
    Public Declare Sub GetFormelZH Lib "NivFG.dll" Alias "_FWDH@16" (ByRef Land As Integer, ByRef Ordnung As Integer, ByVal Info As String, ByRef lrtn As Integer)
    Public Declare Sub GetFormelZU Lib "NivFG.dll" Alias "_FWSCHL@16" (ByRef Land As Integer, ByRef Ordnung As Integer, ByVal Info As String, ByRef lrtn As Integer)
    ''' <summary>
    ''' Land, Ordnung and s are inputs, zsu and zso receive two Double results, and lrtn receives an
    ''' Integer. Every argument is ByRef, so all of them must be variables, not expressions.
    ''' </summary>
    Public Declare Sub ZulWiderspruchStrecke Lib "NivFG.dll" Alias "_WSTR@24" (ByRef Land As Integer, ByRef Ordnung As Integer, ByRef s As Double, ByRef zsu As Double, ByRef zso As Double, ByRef lrtn As Integer)
    Public Declare Sub ZulWiderspruchSchleife Lib "NivFG.dll" Alias "_WSCH@24" (ByRef Land As Integer, ByRef Ordnung As Integer, ByRef u As Double, ByRef fgu As Double, ByRef fgo As Double, ByRef lrtn As Integer)
    Public Declare Sub ZulWiderspruchDh Lib "NivFG.dll" Alias "_WDH@24" (ByRef Land As Integer, ByRef Ordnung As Integer, ByRef s As Double, ByRef fgu As Double, ByRef fgo As Double, ByRef lrtn As Integer)
    ''' <summary>
    ''' Matches ZulWiderspruchStrecke with an extra leading value ws, which is why the byte count
    ''' rises from 24 to 28.
    ''' </summary>
    Public Declare Sub IsZulWiderspruchStrecke Lib "NivFG.dll" Alias "_ISWSTR@28" (ByRef ws As Double, ByRef Land As Integer, ByRef Ordnung As Integer, ByRef s As Double, ByRef zsu As Double, ByRef zso As Double, ByRef lrtn As Integer)
    Public Declare Sub IsZulWiderspruchSchleife Lib "NivFG.dll" Alias "_ISWSCH@28" (ByRef wu As Double, ByRef Land As Integer, ByRef Ordnung As Integer, ByRef u As Double, ByRef zsu As Double, ByRef zso As Double, ByRef lrtn As Integer)

    '*********************************************************************
    '* KoordTrans.dll
    '* Unterprogramme zur Programmierschnittstelle (API-Funktionen)
    '* der Funktionsbibliothek "KoordTrans.dll"
    '*********************************************************************

    ' Procedures von KoordTrans.dll, die den Ellipsoiden und Abbildungen Bezugssysteme zuordnen...

    Public Declare Sub DEFSYSTEM Lib "koordtrans.dll" Alias "_DEFSYSTEM@16" (ByRef bezsysindex As Integer, ByRef ellipsoidkennung As Integer, ByRef abbildungskennung As Integer, ByRef fehlerkennung As Integer)
    ' Procedures von KoordTrans.dll, die Koordinatentransformationen / Koordinatenumrechnungen liefern

    Public Declare Sub GKOGEG Lib "koordtrans.dll" Alias "_GKOGEG@24" (ByRef bezsysindex As Integer, ByRef rechtswert As Double, ByRef hochwert As Double, ByRef geogr_breite As Double, ByRef geogr_laenge As Double, ByRef fehlerkennung As Integer)
    ''' <summary>
    ''' GKGGEG and GEGGKO take the same kinds of arguments in opposite directions: grid
    ''' rechtswert/hochwert to geographic breite/laenge, and back. Both also carry
    ''' meridiankennziffer and umrechnungskennung.
    ''' </summary>
    Public Declare Sub GKGGEG Lib "koordtrans.dll" Alias "_GKGGEG@32" (ByRef bezsysindex As Integer, ByRef rechtswert As Double, ByRef hochwert As Double, ByRef meridiankennziffer As Integer, ByRef geogr_breite As Double, ByRef geogr_laenge As Double, ByRef umrechnungskennung As Integer, ByRef fehlerkennung As Integer)
    Public Declare Sub GEGGKO Lib "koordtrans.dll" Alias "_GEGGKO@32" (ByRef bezsysindex As Integer, ByRef geogr_breite As Double, ByRef geogr_laenge As Double, ByRef meridiankennziffer As Integer, ByRef rechtswert As Double, ByRef hochwert As Double, ByRef umrechnungskennung As Integer, ByRef fehlerkennung As Integer)

    ' Procedures von KoordTrans.dll, die Datumstransformationen für ebene kartesische Koordinaten
    ' der GK-Streifen liefern (Genauere 3D-Werte können durch Einfügen der Gebrauchshöhen gewonnen
    ' werden.)...

    Public Declare Sub ETRS2DHDN_N Lib "koordtrans.dll" Alias "_ETRS2DHDN_N@16" (ByRef geoBreETRS As Double, ByRef geoLenETRS As Double, ByRef geoBreDHDN As Double, ByRef geoLenDHDN As Double)
    Public Declare Sub DHDN2ETRS_N Lib "koordtrans.dll" Alias "_DHDN2ETRS_N@16" (ByRef geoBreDHDN As Double, ByRef geoLenDHDN As Double, ByRef geoBreETRS As Double, ByRef geoLenETRS As Double)
    Public Declare Sub ED502DHDN_N Lib "koordtrans.dll" Alias "_ED502DHDN_N@16" (ByRef geoBreED50 As Double, ByRef geoLenED50 As Double, ByRef geoBreDHDN As Double, ByRef geoLenDHDN As Double)
    Public Declare Sub DHDN2ED50_N Lib "koordtrans.dll" Alias "_DHDN2ED50_N@16" (ByRef geoBreDHDN As Double, ByRef geoLenDHDN As Double, ByRef geoBreED50 As Double, ByRef geoLenED50 As Double)

    ''' <summary>
    ''' Module fields are shared across the program. This instance is created with the file name
    ''' "Liniv9.ini" before first use, so every caller reads and writes through the same object.
    ''' </summary>
    Public Ini As New ClsIni("Liniv9.ini")
    Public Versionen As New ClsVersionen

    ''' <summary>
    ''' objVerfahren is a single ClsLinivVerfahren instance shared by all code that uses the module.
    ''' </summary>
    Public objVerfahren As New ClsLinivVerfahren
End Module
