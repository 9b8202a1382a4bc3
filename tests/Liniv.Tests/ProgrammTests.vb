Imports Liniv.My

''' <summary>
''' Start, Programmoptionen, Hilfe und Beenden (Liniv9.ini, ClsIni, ClsVersionen).
''' </summary>
Public Class ProgrammTests
    Inherits TestBasis

    Private Function Versionsdatei(ByVal version As String) As String
        Dim datei As String = Path.Combine(Ordner, "version.txt")
        File.WriteAllText(datei, version & vbLf & "Hinweis" & vbLf)
        Return New Uri(datei).AbsoluteUri
    End Function

    <Fact>
    Public Sub StartZeigtOptionenVerfahrenslisteVersionUndNeueVersion()
        Beantworten(Antwort(DialogResult.No))
        Starten("[Optionen]", "Editor=/bin/ed", "Versionsprüfung=True",
                "[Verfahrensliste]", "1=/daten/b.ini", "2=/daten/a.ini",
                "[Version]", "Versionsdatei=" & Versionsdatei("9.2"))

        Ausfuehren(Sub()
                       Assert.EndsWith("  Version 9.1", Hauptfenster.Text)
                       Assert.Equal("/bin/ed", MyProject.Forms.FrmOptionen.txtEditor.Text)
                       Assert.Equal("/daten/b.ini", Hauptfenster.mVerfahren1.Text)
                       Assert.Equal("/daten/a.ini", Hauptfenster.mVerfahren2.Text)
                       Assert.True(Hauptfenster.mVerfahren2.Available)
                       Assert.False(Hauptfenster.mVerfahren3.Available)
                   End Sub)
        Assert.Contains(Meldungen, Function(m) m.Contains("9.2"))
    End Sub

    <Fact>
    Public Sub StartOhneUpdatepruefungOderOhneQuelleBleibtStill()
        Starten("[Optionen]", "Versionsprüfung=False", "[Version]", "Versionsdatei=" & Versionsdatei("9.2"))
        Starten("[Optionen]", "Versionsprüfung=True", "[Version]", "Versionsdatei=file:///gibt/es/nicht.txt")
        Assert.Empty(Meldungen)
    End Sub

    <Fact>
    Public Sub OptionenOkSpeichertEscVerwirft()
        Starten("[Optionen]", "Editor=/bin/ed", "Versionsprüfung=False")
        Beantworten(Sub(f)
                        Dim o = CType(f, FrmOptionen)
                        Assert.Equal("/bin/ed", o.txtEditor.Text)
                        o.txtEditor.Text = "/usr/bin/vi"
                        o.txtVerfahren.Text = "/daten"
                        o.cmdOk.PerformClick()
                    End Sub)
        Klicken(Function(h) h.TsmiOptionen)
        Beantworten(Sub(f)
                        CType(f, FrmOptionen).txtEditor.Text = "/bin/nano"
                        f.GetType.GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {New KeyEventArgs(Keys.Escape)})
                    End Sub)
        Klicken(Function(h) h.TsmiOptionen)

        Starten()
        Ausfuehren(Sub()
                       Assert.Equal("/usr/bin/vi", MyProject.Forms.FrmOptionen.txtEditor.Text)
                       Assert.Equal("/daten", MyProject.Forms.FrmOptionen.txtVerfahren.Text)
                       Assert.False(MyProject.Forms.FrmOptionen.ChkUpdateprüfung.Checked)
                   End Sub)
    End Sub

    <Fact>
    Public Sub HilfeInfoWebseiteUndVersionspruefung()
        ' Die Webseite ist hier ein Programm, das seinen Aufruf festhält
        Dim browser As String = Programm("browser")
        Starten("[Optionen]", "Versionsprüfung=False", "[Version]", "Webseite=" & browser, "Versionsdatei=" & Versionsdatei("9.1"))
        Klicken(Function(h) h.TsmiInfo)
        Klicken(Function(h) h.LINIVImWebToolStripMenuItem)
        Assert.Equal(browser, Aufrufe())

        Klicken(Function(h) h.AufNeueVersionPrüfenToolStripMenuItem)
        Versionsdatei("10.0")
        Beantworten(Antwort(DialogResult.No))
        Klicken(Function(h) h.AufNeueVersionPrüfenToolStripMenuItem)
        File.Delete(Path.Combine(Ordner, "version.txt"))
        Klicken(Function(h) h.AufNeueVersionPrüfenToolStripMenuItem)

        Assert.Equal(4, Meldungen.Count)
        Assert.Contains("Version 9.1", Meldungen(0))
        Assert.Contains("aktuelle Version", Meldungen(1))
        Assert.Contains("10.0", Meldungen(2))
        Assert.Contains("nicht möglich", Meldungen(3))
    End Sub

    <Fact>
    Public Sub BeendenSchliesstDasProgramm()
        Starten("[Optionen]", "Versionsprüfung=False")
        Klicken(Function(h) h.mVerfahrenBeenden)
        Assert.True(Beendet())
        Assert.True(Hauptfenster.IsDisposed OrElse Not Hauptfenster.Visible)
    End Sub

End Class
