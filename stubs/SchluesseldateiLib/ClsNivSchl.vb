' Stand-in für die Schlüsseldatenbank-Bibliothek SchluesseldateiLib, die eine Access-Datenbank
' (.accdb) über den ACE-OLE-DB-Provider liest. Weder Access noch dieser Provider sind hier zu
' haben: die Datenbankdatei wird als Text gelesen, ein Schlüssel je Zeile "Tabelle;Schlüssel;Text"
' (UTF-8). Provider und Kennwort werden nicht gebraucht.
Imports System.IO
Imports System.Text

Public Class ClsNivSchl

    ''' <summary>
    ''' Die geöffnete Datenbank (ein Leser auf die Datenbankdatei).
    ''' </summary>
    Public Con As StreamReader

    Public Sub Connect(ByVal datenbank As String, ByVal provider As String, ByVal kennwort As String)
        Con = New StreamReader(datenbank, Encoding.UTF8)
    End Sub

    ''' <summary>
    ''' Schreibt die Schlüssel der Tabellen in tabellen (alle, wenn die Liste leer ist) in die
    ''' Textdatei datei. Ein Fehler beim Lesen oder Schreiben steht danach in fehler. modus (-1)
    ''' wird von diesem Stand-in nicht ausgewertet.
    ''' </summary>
    Public Sub LinivSchluesseldatei(ByVal verbindung As StreamReader, ByRef fehler As String, ByVal modus As Integer,
                                    ByVal tabellen As List(Of String), ByVal datei As String)
        Try
            Dim schluessel As New List(Of String)
            Dim zeile As String = verbindung.ReadLine
            While zeile IsNot Nothing
                Dim tabelle As String = zeile.Split(";"c)(0)
                If zeile.Trim.Length > 0 AndAlso (tabellen.Count = 0 OrElse tabellen.Contains(tabelle)) Then schluessel.Add(zeile)
                zeile = verbindung.ReadLine
            End While
            File.WriteAllLines(datei, schluessel, New UTF8Encoding(False))
        Catch ex As Exception
            fehler = ex.Message
        End Try
    End Sub

    Public Sub Close()
        Con = Nothing
    End Sub

End Class
