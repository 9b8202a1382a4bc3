Imports System.IO
Imports System.Text

''' <summary>
''' Liest und schreibt Ini-Dateien ([Abschnitt], Schlüssel=Wert). Der Dateiname "" steht für die
''' Programmeinstellungen im Anwendungsdatenordner des Benutzers.
''' </summary>
Public Class ClsIni

    ''' <summary>
    ''' Name of the settings file below the user's application-data folder. It is used only when a
    ''' caller passes an empty file name.
    ''' </summary>
    Private ReadOnly standardDatei As String

    Public Sub New(ByVal dateiname As String)
        standardDatei = dateiname
    End Sub

    ''' <summary>
    ''' A non-empty name is returned unchanged, so a relative name resolves against the current
    ''' directory. An empty name maps to standardDatei in ApplicationData. datei must not be
    ''' Nothing, because its Length is read.
    ''' </summary>
    Private Function Dateipfad(ByVal datei As String) As String
        If datei.Length > 0 Then Return datei
        Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), standardDatei)
    End Function

    ''' <summary>
    ''' A missing file yields an empty list. Read then returns the caller's default, and Write
    ''' creates the file.
    ''' </summary>
    Private Function Zeilen(ByVal datei As String) As List(Of String)
        If File.Exists(datei) Then Return File.ReadAllLines(datei, Encoding.UTF8).ToList
        Return New List(Of String)
    End Function

    ''' <summary>
    ''' Liefert den Index der Zeile "[abschnitt]" oder -1, und in ende den Index hinter dem
    ''' letzten Eintrag des Abschnitts.
    ''' </summary>
    Private Function AbschnittSuchen(ByVal lines As List(Of String), ByVal abschnitt As String, ByRef ende As Integer) As Integer
        ' Trace for lines "[A]", "x=1", "", "[B]" with abschnitt "a": the match ignores case, so
        ' start=0; at i=3 the next header sets ende=3 and ends the loop. If the section is the
        ' last one, ende stays lines.Count. If a header is repeated, only the first occurrence
        ' counts.
        Dim start As Integer = -1
        ende = lines.Count
        For i As Integer = 0 To lines.Count - 1
            Dim zeile As String = lines(i).Trim
            If zeile.StartsWith("[") Then
                If start >= 0 Then
                    ende = i
                    Exit For
                End If
                ' Only the trimmed line is compared. An indented header matches, but a header with
                ' trailing text such as a comment does not.
                If String.Equals(zeile, "[" & abschnitt & "]", StringComparison.OrdinalIgnoreCase) Then start = i
            End If
        Next
        Return start
    End Function

    Private Function SchluesselSuchen(ByVal lines As List(Of String), ByVal start As Integer, ByVal ende As Integer, ByVal schluessel As String) As Integer
        ' Only lines strictly between the header and ende are searched. pos > 0 skips lines
        ' without "=" and lines that begin with "=". The key is trimmed and compared without
        ' regard to case, and the first match wins.
        For i As Integer = start + 1 To ende - 1
            Dim pos As Integer = lines(i).IndexOf("="c)
            If pos > 0 AndAlso String.Equals(lines(i).Substring(0, pos).Trim, schluessel, StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    Public Function Read(ByVal abschnitt As String, ByVal schluessel As String, ByVal standard As String, ByVal datei As String) As String
        Dim lines As List(Of String) = Zeilen(Dateipfad(datei))
        Dim ende As Integer
        Dim start As Integer = AbschnittSuchen(lines, abschnitt, ende)
        If start < 0 Then Return standard
        Dim i As Integer = SchluesselSuchen(lines, start, ende, schluessel)
        If i < 0 Then Return standard
        ' The value is everything after the first "=", untrimmed. So "k = v" gives " v" and
        ' "k=a=b" gives "a=b".
        Return lines(i).Substring(lines(i).IndexOf("="c) + 1)
    End Function

    Public Sub Write(ByVal abschnitt As String, ByVal schluessel As String, ByVal wert As String, ByVal datei As String)
        Dim pfad As String = Dateipfad(datei)
        Dim lines As List(Of String) = Zeilen(pfad)
        Dim ende As Integer
        Dim start As Integer = AbschnittSuchen(lines, abschnitt, ende)
        ' An unknown section is appended at the end of the file with this single entry.
        If start < 0 Then
            lines.Add("[" & abschnitt & "]")
            lines.Add(schluessel & "=" & wert)
        Else
            Dim i As Integer = SchluesselSuchen(lines, start, ende, schluessel)
            If i >= 0 Then
                ' The whole line is replaced, so the key takes the caller's spelling and any
                ' spaces around "=" are lost.
                lines(i) = schluessel & "=" & wert
            Else
                ' Hinter dem letzten nicht leeren Eintrag des Abschnitts einfügen
                While ende > start + 1 AndAlso lines(ende - 1).Trim.Length = 0
                    ende -= 1
                End While
                lines.Insert(ende, schluessel & "=" & wert)
            End If
        End If
        ' This creates the parent folder on the first write of the settings file. GetFullPath
        ' gives a bare file name a real folder; GetDirectoryName alone would return an empty
        ' string for it.
        Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(pfad)))
        ' The file is written as UTF-8 without a byte-order mark and is read back as UTF-8 by
        ' Zeilen.
        File.WriteAllLines(pfad, lines, New UTF8Encoding(False))
    End Sub

End Class
