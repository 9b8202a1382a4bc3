Imports System.Drawing

''' <summary>
''' Netzdefinition und Rechennetzbild (FrmNetzdefinition).
''' </summary>
Public Class NetzTests
    Inherits TestBasis

    ''' <summary>
    ''' Zeichnet das Fenster in ein Bild und prüft: Punkt 1 (kleinster Rechts- und Hochwert) als
    ''' Marke unten links, die Strecke 1-2 als Linie zum Punkt 2 rechts daneben.
    ''' </summary>
    Private Sub AssertNetzGezeichnet(ByVal titel As String)
        ' The form belongs to the UI thread, so all checks run there.
        Ausfuehren(Sub()
                       Dim netz = Liniv.My.MyProject.Forms.FrmNetzdefinition
                       Assert.True(netz.Visible)
                       Assert.StartsWith(titel, netz.Text)
                       Using bild As New Bitmap(netz.ClientSize.Width, netz.ClientSize.Height)
                           Using g As Graphics = Graphics.FromImage(bild)
                               ' The protected OnPaint is called through reflection with a
                               ' bitmap's Graphics, so the check does not depend on the screen.
                               GetType(Control).GetMethod("OnPaint", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(netz, {New PaintEventArgs(g, netz.ClientRectangle)})
                           End Using
                           ' This mirrors the form's scale: a margin of 30 on each side and an
                           ' extent of 100 in both directions.
                           Dim massstab As Single = Math.Min((bild.Width - 60.0F) / 100, (bild.Height - 60.0F) / 100)
                           ' Pixel (30, height-30) lies inside the 6x6 red marker of point 1.
                           Assert.Equal(Color.Red.ToArgb, bild.GetPixel(30, bild.Height - 30).ToArgb)
                           ' Point 2 lies 100 units to the right at the same height, scaled by
                           ' massstab.
                           Assert.Equal(Color.Red.ToArgb, bild.GetPixel(CInt(30 + 100 * massstab), bild.Height - 30).ToArgb)
                           Assert.Equal(Color.Blue.ToArgb, bild.GetPixel(CInt(30 + 50 * massstab), bild.Height - 30).ToArgb)
                       End Using
                   End Sub)
    End Sub

    <Fact>
    Public Sub NetzdefinitionZeichnetPunkteUndStrecken()
        Starten("[Optionen]", "Versionsprüfung=False")
        Oeffnen(Netz(Ordner))
        ' The toolbar button and the menu entry must both show the network.
        Klicken(Function(h) h.TsNetzdefinition)
        AssertNetzGezeichnet("Netzdefinition")
        Klicken(Function(h) h.TsmiNetzdefinition)
        AssertNetzGezeichnet("Netzdefinition")
    End Sub

    <Fact>
    Public Sub RechennetzbildZeichnetDieZeichendatei()
        ' An empty key file is enough to let the evaluation run later in this test.
        File.WriteAllText(Path.Combine(Ordner, "schluessel.txt"), "")
        Starten("[Optionen]", "Versionsprüfung=False", "Schlüsseldatei=" & Path.Combine(Ordner, "schluessel.txt"))
        Oeffnen(Netz(Ordner))
        ' Before any evaluation no drawing file exists, so only the "not found" message appears.
        Klicken(Function(h) h.TsmiRechennetzbild)
        Assert.Equal({"Rechennetzbild: Datei nicht gefunden"}, Meldungen)

        ' The evaluation writes the drawing file, which the network picture then reads.
        Klicken(Function(h) h.TsAuswertung)
        Klicken(Function(h) h.TsRechennetzbild)
        AssertNetzGezeichnet("Rechennetzbild")
    End Sub

End Class
