Imports System.Globalization
Imports System.IO

Public Class FrmNetzdefinition

    ''' <summary>
    ''' These fields are set by the caller before Show. Show reads the files they name at that
    ''' moment.
    ''' </summary>
    Public dateiP As String = ""
    Public dateiPN As String = ""
    Public dateiS As String = ""
    Public dateiZEI As String = ""
    ''' <summary>
    ''' "Liniv PS": Punkt- und Streckendateien des Verfahrens; "Liniv ZEI": Zeichendatei der Auswertung.
    ''' </summary>
    Public darstellungsart As String = ""

    ' Punktnummer (10 Stellen, mit Nullen aufgefüllt) -> Rechtswert (X), Hochwert (Y)
    Private Punkte As New Dictionary(Of String, PointF)
    ''' <summary>
    ''' Each entry is a pair {from point, to point}, both normalised by Nummer.
    ''' </summary>
    Private Strecken As New List(Of String())

    ''' <summary>
    ''' Liest die Dateien, die die Felder jetzt nennen, und zeigt das Netz; auch wenn das Fenster
    ''' schon offen ist.
    ''' </summary>
    Public Shadows Sub Show()
        ' Point, track and drawing files are all read in this fixed single-byte code page.
        Dim ansi As System.Text.Encoding = System.Text.Encoding.GetEncoding(1250)

        ' Both collections are cleared so that a repeated Show displays only the current files.
        Punkte.Clear()
        Strecken.Clear()

        If darstellungsart = "Liniv ZEI" Then
            If Not File.Exists(dateiZEI) Then
                MsgBox("Datei nicht gefunden", MsgBoxStyle.Information, "Rechennetzbild")
                Exit Sub
            End If
            Me.Text = "Rechennetzbild - " & dateiZEI
            For Each zeile As String In File.ReadAllLines(dateiZEI, ansi)
                ' Fields are split on spaces with empty entries removed, so any run of spaces
                ' separates fields.
                Dim felder As String() = zeile.Split(" ".ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                ' "P nr x y" adds a point and "L a b" adds a line. Any other line is ignored.
                If felder.Length >= 4 AndAlso felder(0) = "P" Then
                    PunktAufnehmen(felder(1), felder(2), felder(3))
                ElseIf felder.Length >= 3 AndAlso felder(0) = "L" Then
                    Strecken.Add({Nummer(felder(1)), Nummer(felder(2))})
                End If
            Next
        Else
            ' The track file and the primary point file are required. The secondary point file is
            ' optional (see the File.Exists check in the loop).
            If Not File.Exists(dateiS) Or Not File.Exists(dateiP) Then
                MsgBox("Datei nicht gefunden", MsgBoxStyle.Information, "Netzdefinition")
                Exit Sub
            End If
            Me.Text = "Netzdefinition - " & dateiS
            ' Points are stored by key, so a number in the .pn file overrides the same number from
            ' the .p file.
            For Each datei As String In {dateiP, dateiPN}
                If File.Exists(datei) Then
                    For Each zeile As String In File.ReadAllLines(datei, ansi)
                        Dim felder As String() = zeile.Split(" ".ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                        If felder.Length >= 3 Then PunktAufnehmen(felder(0), felder(1), felder(2))
                    Next
                End If
            Next
            ' Streckensätze ("8" in Spalte 0) bis zur Zeile -99; -77 und -88 sind keine Strecken
            Dim lines As String() = File.ReadAllLines(dateiS, ansi)
            ' Starts at index 2 to skip the header line and the parameter line.
            For intI As Integer = 2 To lines.Length - 1
                ' The from-point is in 1-based columns 46-55 and the to-point in 56-65. The
                ' markers are compared as exact right-aligned 10-character fields.
                Dim von As String = Mid(lines(intI), 46, 10)
                If von = "       -99" Then Exit For
                If lines(intI).StartsWith("8") And von <> "       -77" And von <> "       -88" Then
                    Strecken.Add({Nummer(von), Nummer(Mid(lines(intI), 56, 10))})
                End If
            Next
        End If

        ' Invalidate after MyBase.Show makes a window that is already visible repaint with the new
        ' data.
        MyBase.Show()
        Invalidate()
    End Sub

    Private Function Nummer(ByVal punkt As String) As String
        ' Example: " 12" becomes "0000000012", so "12" and "012" name the same point.
        Return punkt.Trim.PadLeft(10, "0"c)
    End Function

    Private Sub PunktAufnehmen(ByVal punkt As String, ByVal rechts As String, ByVal hoch As String)
        Dim r, h As Double
        ' And evaluates both parses. A point is stored only if both coordinates parse with the
        ' invariant culture (period as decimal separator); other lines are skipped silently.
        If Double.TryParse(rechts, NumberStyles.Float, CultureInfo.InvariantCulture, r) And
           Double.TryParse(hoch, NumberStyles.Float, CultureInfo.InvariantCulture, h) Then
            Punkte(Nummer(punkt)) = New PointF(CSng(r), CSng(h))
        End If
    End Sub

    Private Sub FrmNetzdefinition_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' With no points nothing is drawn. This also keeps Min and Max away from an empty
        ' sequence, where they would throw.
        If Punkte.Count = 0 Then Exit Sub

        ' Maßstab: das Netz füllt den Client-Bereich bis auf einen Rand; Hochwert nach oben
        Const rand As Single = 30
        Dim minX As Single = Punkte.Values.Min(Function(p) p.X)
        Dim maxX As Single = Punkte.Values.Max(Function(p) p.X)
        Dim minY As Single = Punkte.Values.Min(Function(p) p.Y)
        Dim maxY As Single = Punkte.Values.Max(Function(p) p.Y)
        Dim breite As Single = Math.Max(ClientSize.Width - 2 * rand, 1)
        Dim hoehe As Single = Math.Max(ClientSize.Height - 2 * rand, 1)
        ' One scale for both axes keeps the network's proportions. The 0.001 floor avoids division
        ' by zero when all points share an X or a Y. Example: a client area of 660x460 and extents
        ' of 100 by 100 give min(600/100, 400/100) = 4.
        Dim massstab As Single = Math.Min(breite / Math.Max(maxX - minX, 0.001F), hoehe / Math.Max(maxY - minY, 0.001F))

        ' The Y axis is flipped so that the smallest Hochwert sits at the bottom margin. The point
        ' (minX, minY) maps to (30, Height-30).
        Dim bild = Function(p As PointF) New PointF(rand + (p.X - minX) * massstab, ClientSize.Height - rand - (p.Y - minY) * massstab)

        ' Lines are drawn first, so point markers and labels lie on top. A line is skipped if
        ' either end point has no coordinates.
        For Each strecke As String() In Strecken
            If Punkte.ContainsKey(strecke(0)) And Punkte.ContainsKey(strecke(1)) Then
                e.Graphics.DrawLine(Pens.Blue, bild(Punkte(strecke(0))), bild(Punkte(strecke(1))))
            End If
        Next
        For Each punkt In Punkte
            Dim p As PointF = bild(punkt.Value)
            e.Graphics.FillRectangle(Brushes.Red, p.X - 3, p.Y - 3, 6, 6)
            ' Leading zeros from Nummer are removed for the label, so a point numbered "0" gets an
            ' empty label.
            e.Graphics.DrawString(punkt.Key.TrimStart("0"c), Font, Brushes.Black, p.X + 4, p.Y + 2)
        Next
    End Sub

    ''' <summary>
    ''' The scale depends on ClientSize, so every resize forces a full repaint.
    ''' </summary>
    Private Sub FrmNetzdefinition_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Invalidate()
    End Sub

End Class
