Imports System.IO

''' <summary>
''' Das aktuelle Verfahren: Streckendatei mit Kopf- und Parameterzeile, Punktdateien, die
''' Verfahrensdatei (*.ini) mit den Namen der Ergebnisdateien und die Liste der zuletzt
''' verwendeten Verfahren in Liniv9.ini.
''' </summary>
Public Class ClsLinivVerfahren

    ''' <summary>
    ''' Path of the procedure file accepted by Read. While it is empty, every result-file property
    ''' below returns "".
    ''' </summary>
    Public Verfahrensdatei As String = ""
    Public Streckendatei As String = ""
    Public PunktdateiPrimaer As String = ""
    Public PunktdateiSekundaer As String = ""
    Public Kennung As String = ""
    Public Bezeichnung As String = ""
    Public Art As String = ""
    Public Höhenstatus As String = ""
    ''' <summary>
    ''' Second line of the track file, kept exactly as read. Para20 reads it and ParameterSave
    ''' writes it back.
    ''' </summary>
    Public Parameter As String = ""

    ''' <summary>
    ''' Zuletzt verwendete Verfahrensdateien, die neueste zuerst.
    ''' </summary>
    Public Col As New List(Of String)

    ''' <summary>
    ''' Track and point files use this fixed single-byte code page, unlike the ini files, which are
    ''' UTF-8.
    ''' </summary>
    Private ReadOnly ansi As System.Text.Encoding = System.Text.Encoding.GetEncoding(1250)

    ''' <summary>
    ''' Kennung des Parameters 20 (Punktdaten), Zeichen 38-39 der Parameterzeile.
    ''' </summary>
    Public ReadOnly Property Para20 As String
        Get
            ' Mid is 1-based, so this takes characters 39-40. On a shorter parameter line it
            ' returns a shorter string or "" and does not throw.
            Return Mid(Parameter, 39, 2)
        End Get
    End Property

#Region "Ergebnisdateien"

    Public ReadOnly Property Fehlerdatei As String
        Get
            Return Ergebnisname(Verfahrensdatei, ".fhl")
        End Get
    End Property

    Public ReadOnly Property Ergebnisprotokoll As String
        Get
            Return Ergebnisname(Verfahrensdatei, ".prt")
        End Get
    End Property

    Public ReadOnly Property ErgebnisdateiUebernahme As String
        Get
            Return Ergebnisname(Verfahrensdatei, ".asp")
        End Get
    End Property

    Public ReadOnly Property ErgebnisdateiAZP As String
        Get
            Return Ergebnisname(Verfahrensdatei, ".azp")
        End Get
    End Property

    Public ReadOnly Property ErgebnisdateiAlt As String
        Get
            Return Ergebnisname(Verfahrensdatei, ".alt")
        End Get
    End Property

    Public ReadOnly Property ErgebnisdateiNeu As String
        Get
            Return Ergebnisname(Verfahrensdatei, ".neu")
        End Get
    End Property

    Public ReadOnly Property ErgebnisdateiSchwere As String
        Get
            Return Ergebnisname(Verfahrensdatei, ".swd")
        End Get
    End Property

    Public ReadOnly Property Punktliste As String
        Get
            Return Ergebnisname(Verfahrensdatei, ".pkl")
        End Get
    End Property

    ''' <summary>
    ''' Example: "C:\V\Netz1.ini" with ".fhl" gives "C:\V\Netz1.fhl". A name without an extension
    ''' has the extension appended.
    ''' </summary>
    Private Function Ergebnisname(ByVal datei As String, ByVal endung As String) As String
        If datei.Length = 0 Then Return ""
        Return Path.ChangeExtension(datei, endung)
    End Function

#End Region

    ''' <summary>
    ''' Übernimmt die Streckendatei mit ihrer Kopf- und Parameterzeile; die Punktdateien tragen
    ''' ihren Namen (Netz1.s: Netz1.p und Netz1.pn).
    ''' </summary>
    Public Sub Open(ByVal datei As String)
        ' ReadAllLines throws if the file is missing. Open does not check this; Read checks before
        ' calling it.
        Dim lines As String() = File.ReadAllLines(datei, ansi)
        ' An empty track file gives an empty header, so all four header fields become "".
        Dim kopf As String = If(lines.Length > 0, lines(0), "")

        Streckendatei = datei
        ' These derived names are only defaults. Read replaces them with the names stored in the
        ' procedure file.
        PunktdateiPrimaer = Path.ChangeExtension(datei, ".p")
        PunktdateiSekundaer = Path.ChangeExtension(datei, ".pn")
        ' Fixed 1-based columns, each trimmed: 1-37 Kennung, 38-57 Bezeichnung, 58-67 Art, 68-77
        ' Höhenstatus.
        Kennung = Mid(kopf, 1, 37).Trim
        Bezeichnung = Mid(kopf, 38, 20).Trim
        Art = Mid(kopf, 58, 10).Trim
        Höhenstatus = Mid(kopf, 68, 10).Trim
        ' Open leaves Verfahrensdatei unchanged. The result-file names therefore keep following
        ' the previous procedure file until Read succeeds.
        Parameter = If(lines.Length > 1, lines(1), "")
    End Sub

    ''' <summary>
    ''' Liest eine Verfahrensdatei. Rückgabe 0, wenn sie und ihre Streckendatei gelesen wurden.
    ''' </summary>
    Public Function Read(ByVal datei As String) As Integer
        ' Return codes: 1 means the procedure file is missing; 2 means its track file is missing
        ' or not named, since an empty name fails File.Exists; 0 means success. On 1 or 2 no field
        ' is changed.
        If Not File.Exists(datei) Then Return 1
        Dim strecken As String = Ini.Read("Verfahren", "Streckendatei", "", datei)
        If Not File.Exists(strecken) Then Return 2

        ' Open runs first so that its derived point-file names serve as defaults for the two reads
        ' below.
        Open(strecken)
        PunktdateiPrimaer = Ini.Read("Verfahren", "PunktdateiPrimaer", PunktdateiPrimaer, datei)
        PunktdateiSekundaer = Ini.Read("Verfahren", "PunktdateiSekundaer", PunktdateiSekundaer, datei)
        ' This is set only after everything above has succeeded.
        Verfahrensdatei = datei
        Return 0
    End Function

    ''' <summary>
    ''' Schreibt die Verfahrensdatei; die Ergebnisdateien tragen den Namen der geschriebenen Datei.
    ''' </summary>
    Public Sub Save(ByVal datei As String, ByVal datenbank As String, ByVal zeitstempel As String, ByVal drucken As Boolean)
        ' Each key is written into the file datei. Verfahrensdatei is not set here.
        Ini.Write("Verfahren", "Streckendatei", Streckendatei, datei)
        Ini.Write("Verfahren", "PunktdateiPrimaer", PunktdateiPrimaer, datei)
        Ini.Write("Verfahren", "PunktdateiSekundaer", PunktdateiSekundaer, datei)

        ' Saving reads the key-file text box of the options form, so that form must be usable at
        ' this point.
        Ini.Write("Schluessel", "Schluesseldatei", My.Forms.FrmOptionen.txtSchluesseldatei.Text, datei)
        Ini.Write("Schluessel", "Datenbank", datenbank, datei)
        Ini.Write("Schluessel", "Zeitstempel", zeitstempel, datei)

        ' Boolean.ToString writes "True" or "False".
        Ini.Write("Ergebnis", "Drucken", drucken.ToString, datei)
        ' The result names derive from datei, not from Verfahrensdatei. They match the result
        ' properties only if both name the same file.
        Ini.Write("Ergebnis", "Fehlerdatei", Ergebnisname(datei, ".fhl"), datei)
        Ini.Write("Ergebnis", "Ergebnisprotokoll", Ergebnisname(datei, ".prt"), datei)
        Ini.Write("Ergebnis", "Uebernahmedatei", Ergebnisname(datei, ".asp"), datei)
        Ini.Write("Ergebnis", "Zeichendatei", Ergebnisname(datei, ".azp"), datei)
        Ini.Write("Ergebnis", "PunktdateiAlt", Ergebnisname(datei, ".alt"), datei)
        Ini.Write("Ergebnis", "PunktdateiNeu", Ergebnisname(datei, ".neu"), datei)
        Ini.Write("Ergebnis", "PunktdateiSchwere", Ergebnisname(datei, ".swd"), datei)
        Ini.Write("Ergebnis", "Punktliste", Ergebnisname(datei, ".pkl"), datei)
    End Sub

    ''' <summary>
    ''' Schreibt Kennung, Bezeichnung und Parameterzeile in die Kopfzeilen der Streckendatei.
    ''' </summary>
    Public Sub ParameterSave()
        ' The whole track file is read and rewritten. This throws if Streckendatei is empty or
        ' missing.
        Dim lines As List(Of String) = File.ReadAllLines(Streckendatei, ansi).ToList
        ' Padding to two lines guarantees that the header and the parameter line can both be
        ' assigned.
        While lines.Count < 2
            lines.Add("")
        End While

        ' The header is padded to 84 characters so that Substring(57) cannot throw. Only the first
        ' 57 characters are replaced: Kennung is cut or padded to 37 characters and Bezeichnung to
        ' 20. Everything from index 57 on is kept, including the padding.
        Dim kopf As String = lines(0).PadRight(84)
        lines(0) = Kennung.PadRight(37).Substring(0, 37) & Bezeichnung.PadRight(20).Substring(0, 20) & kopf.Substring(57)
        lines(1) = Parameter
        File.WriteAllLines(Streckendatei, lines, ansi)
    End Sub

#Region "Verfahrensliste"

    Public Sub ListReadRecentVerfahren()
        ' Reads slots 1-9 of [Verfahrensliste] from the settings file (empty file name). Empty
        ' slots are skipped, so gaps close up.
        Col.Clear()
        For i As Integer = 1 To 9
            Dim datei As String = Ini.Read("Verfahrensliste", i.ToString, "", "")
            If datei.Length > 0 Then Col.Add(datei)
        Next
    End Sub

    Public Sub ListAdd(ByVal datei As String)
        ' Existing entries are removed without regard to case, then the file goes to the front and
        ' the list is cut to nine. Example: A, B, C with ListAdd("b") gives b, A, C.
        Col.RemoveAll(Function(d) String.Equals(d, datei, StringComparison.OrdinalIgnoreCase))
        Col.Insert(0, datei)
        If Col.Count > 9 Then Col.RemoveRange(9, Col.Count - 9)
    End Sub

    Public Sub ListSaveRecentVerfahren()
        For i As Integer = 1 To 9
            ' All nine slots are written, and unused ones are set to "", so entries from a longer
            ' earlier list are cleared.
            Ini.Write("Verfahrensliste", i.ToString, If(i <= Col.Count, Col(i - 1), ""), "")
        Next
    End Sub

#End Region

End Class
