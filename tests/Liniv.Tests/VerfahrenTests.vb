''' <summary>
''' Verfahren öffnen, Verfahrensliste, Datei-Menü, Punktliste, Streckenimport und Parameter
''' (ClsLinivVerfahren).
''' </summary>
Public Class VerfahrenTests
    Inherits TestBasis

    Private Function Verfahrensdatei(ByVal name As String) As String
        Dim strecken As String = Netz(Ordner, name)
        Dim datei As String = Path.ChangeExtension(strecken, ".ini")
        File.WriteAllLines(datei, {"[Verfahren]", "Streckendatei=" & strecken, "PunktdateiPrimaer=" & Path.ChangeExtension(strecken, ".p"),
                                   "PunktdateiSekundaer=" & Path.ChangeExtension(strecken, ".pn")})
        Return datei
    End Function

    Private Sub AssertAngezeigt(ByVal name As String)
        Ausfuehren(Sub()
                       Assert.Equal("87 12Musterdorf", Hauptfenster.txtVerfahren.Text)
                       Assert.Equal("Neubau " & name, Hauptfenster.txtBezeichnung.Text)
                       Assert.Equal("Netz", Hauptfenster.txtArt.Text)
                       Assert.Equal("160", Hauptfenster.txtHST.Text)
                       Assert.Equal(Path.Combine(Ordner, name & ".s"), Hauptfenster.txtDateiS.Text)
                       Assert.Equal(Path.Combine(Ordner, name & ".p"), Hauptfenster.txtDateiP.Text)
                       Assert.Equal(Path.Combine(Ordner, name & ".pn"), Hauptfenster.txtDateiPN.Text)
                       Assert.True(Hauptfenster.TsBar.Enabled And Hauptfenster.TsmDatei.Enabled And Hauptfenster.TsmBearbeiten.Enabled)
                   End Sub)
    End Sub

    <Fact>
    Public Sub AuswahlDerStreckendateiLegtVerfahrensdateiAn()
        Dim strecken As String = Netz(Ordner)
        Starten("[Optionen]", "Versionsprüfung=False")
        Oeffnen(strecken)

        AssertAngezeigt("Netz1")
        Dim ini As String = Path.Combine(Ordner, "Netz1.ini")
        Assert.Equal(ini, API.objVerfahren.Verfahrensdatei)
        Dim inhalt As String = File.ReadAllText(ini)
        Assert.Contains("Streckendatei=" & strecken, inhalt)
        Assert.Contains("Ergebnisprotokoll=" & Path.Combine(Ordner, "Netz1.prt"), inhalt)
    End Sub

    <Fact>
    Public Sub AuswahlDerVerfahrensdateiZeigtDasVerfahren()
        Starten("[Optionen]", "Versionsprüfung=False")
        Oeffnen(Verfahrensdatei("Netz2"))
        AssertAngezeigt("Netz2")
    End Sub

    <Fact>
    Public Sub VerfahrenslisteNeuesteZuerstNachNeustartUndFehlendeDatei()
        Dim a As String = Verfahrensdatei("NetzA")
        Dim b As String = Verfahrensdatei("NetzB")
        Starten("[Optionen]", "Versionsprüfung=False")
        Oeffnen(a)
        Oeffnen(b)
        Oeffnen(a)
        Oeffnen(b)

        Starten()
        Ausfuehren(Sub()
                       Assert.Equal(b, Hauptfenster.mVerfahren1.Text)
                       Assert.Equal(a, Hauptfenster.mVerfahren2.Text)
                       Assert.False(Hauptfenster.mVerfahren3.Available)
                   End Sub)
        Klicken(Function(h) h.mVerfahren2)
        AssertAngezeigt("NetzA")
        Ausfuehren(Sub() Assert.Equal(a, Hauptfenster.mVerfahren1.Text))

        File.Delete(b)
        Klicken(Function(h) h.mVerfahren2)
        Assert.Equal({"Verfahren öffnen: Verfahrensdaten nicht gefunden"}, Meldungen)
        AssertAngezeigt("NetzA")
    End Sub

    <Fact>
    Public Sub VerfahrenslisteHaeltNeunEintraegeJeEinmal()
        Dim liste As New ClsLinivVerfahren
        For i As Integer = 1 To 11
            liste.ListAdd("/v" & i & ".ini")
        Next
        liste.ListAdd("/V5.INI")
        Assert.Equal({"/V5.INI", "/v11.ini", "/v10.ini", "/v9.ini", "/v8.ini", "/v7.ini", "/v6.ini", "/v4.ini", "/v3.ini"}, liste.Col)
    End Sub

    <Fact>
    Public Sub DateienOeffnenSichImEditor()
        Dim strecken As String = Netz(Ordner)
        Dim editor As String = Programm("editor")
        Starten("[Optionen]", "Versionsprüfung=False", "Editor=" & editor)
        Oeffnen(strecken)
        File.WriteAllText(Path.Combine(Ordner, "Netz1.prt"), "Protokoll")

        Klicken(Function(h) h.TsmiStreckendatei)
        Assert.Equal(editor & " " & strecken, Aufrufe())
        File.Delete(Path.Combine(Ordner, "aufrufe.txt"))
        Klicken(Function(h) h.TsErgebnisprotokoll)
        Assert.Equal(editor & " " & Path.Combine(Ordner, "Netz1.prt"), Aufrufe())
        Klicken(Function(h) h.TsmiFehlerdatei)
        Klicken(Function(h) h.TsmiPunktdateiSekundär)

        Ausfuehren(Sub() Liniv.My.MyProject.Forms.FrmOptionen.txtEditor.Text = "/gibt/es/nicht")
        Klicken(Function(h) h.TsmiEditor)
        Assert.Equal({"Fehlerdatei bearbeiten: Fehlerdatei nicht gefunden", "Punktdatei (sekundär) bearbeiten: Datei nicht gefunden",
                      "Streckendatei bearbeiten: Editor nicht gefunden"}, Meldungen)
    End Sub

    <Fact>
    Public Sub PunktlisteOhneMarkenBisMinus99()
        Dim strecken As String = Verfahren(Ordner, "Netz1", Parameterzeile("0", "0"),
                                           {Strecke(12345, 2, 10), Strecke(-77, 7, 0), Strecke(2, 3, 10), Strecke(-88, 8, 0),
                                            Strecke(3, 12345, 10), Strecke(-99, 0, 0), Strecke(9, 10, 0)}, {})
        Starten("[Optionen]", "Versionsprüfung=False")
        Oeffnen(strecken)
        Klicken(Function(h) h.TsmiPunktlisteErstellen)

        Assert.Equal({"0000012345", "0000000002", "0000000003"}, File.ReadAllLines(Path.Combine(Ordner, "Netz1.pkl")))
    End Sub

    <Fact>
    Public Sub StreckenimportUebernimmtNurNeueStrecken()
        Dim strecken As String = Verfahren(Ordner, "Netz1", Parameterzeile("0", "0"),
                                           {Strecke(1, 2, 10), Strecke(2, 3, 20), Marke("-88"), Strecke(3, 4, 30), Marke("-99")}, {})
        Dim import1 As String = Verfahren(Ordner, "Import1", Parameterzeile("0", "0"),
                                          {Strecke(2, 1, -10), Strecke(4, 5, 40), Marke("-88"), Strecke(5, 6, 50), Marke("-99")}, {})
        Dim import2 As String = Verfahren(Ordner, "Import2", Parameterzeile("0", "0"), {Strecke(3, 2, -20), Strecke(7, 8, 70), Marke("-99")}, {})
        Starten("[Optionen]", "Versionsprüfung=False")
        Oeffnen(strecken)

        ' Import1 zweimal: seine Strecken nach -88 werden beim zweiten Mal nicht noch einmal aufgenommen
        For Each import In {New With {.Datei = import2, .Art = 0}, New With {.Datei = import1, .Art = 1}, New With {.Datei = import1, .Art = 1}}
            Dim auswahl = import
            Beantworten(Sub(f)
                            Dim dialog = CType(f, FrmStreckenimport)
                            dialog.txtImportdatei.Text = auswahl.Datei
                            dialog.cmbArtderMessung.SelectedIndex = auswahl.Art
                            dialog.cmdStart.PerformClick()
                        End Sub)
            Klicken(Function(h) h.TsmiStreckendatenImportieren)
        Next
        ' Erneut öffnen und ohne Start schließen: die Streckendatei bleibt, wie sie ist
        Beantworten(Sub(f) f.Close())
        Klicken(Function(h) h.TsmiStreckendatenImportieren)

        Dim lines As String() = File.ReadAllLines(strecken, Ansi)
        Assert.Equal({Strecke(1, 2, 10), Strecke(2, 3, 20), Strecke(7, 8, 70), Strecke(4, 5, 40, "5"), Marke("-88"),
                      Strecke(3, 4, 30), Strecke(5, 6, 50, "5"), Marke("-99")}, lines.Skip(2))
        Assert.Equal(Kopfzeile("87 12Musterdorf", "Neubau Netz1"), lines(0))
    End Sub

    Private Function ParameterAendern(ByVal f As Form) As FrmParameter
        Dim dialog = CType(f, FrmParameter)
        Assert.Equal(40, dialog.grd.RowCount)
        ' Beide Schaltflächen liegen im sichtbaren Bereich des Dialogs
        For Each knopf As Button In {dialog.cmdSpeichern, dialog.cmdSchliessen}
            Assert.True(dialog.ClientRectangle.Contains(dialog.RectangleToClient(knopf.RectangleToScreen(knopf.ClientRectangle))), knopf.Text)
        Next
        ' Zeile des Parameters 3 anklicken und "1 = Normalorthometrische Reduktion" wählen
        ZeileKlicken(dialog, 2)
        dialog.cmbBezeichnung.SelectedIndex = 1
        Return dialog
    End Function

    <Fact>
    Public Sub ParameterSpeichernUndAbbrechen()
        Dim strecken As String = Netz(Ordner)
        Starten("[Optionen]", "Versionsprüfung=False")
        Oeffnen(strecken)

        Beantworten(Sub(f)
                        Dim dialog = ParameterAendern(f)
                        dialog.cmdSchliessen.PerformClick()
                        Assert.True(dialog.Visible)
                        ' Nach dem abgebrochenen Schließen gehört die Liste weiter zur Zeile des Parameters 3
                        dialog.cmbBezeichnung.SelectedIndex = 2
                        Assert.Equal("2 = Normalhöhenreduktion", dialog.grd.Item(1, 2).Value)
                        dialog.cmdSchliessen.PerformClick()
                    End Sub, Antwort(DialogResult.Cancel), Antwort(DialogResult.OK))
        Klicken(Function(h) h.TsParameter)
        Assert.Equal(2, Meldungen.Count)
        Assert.Equal(Parameterzeile("0", "0"), File.ReadAllLines(strecken, Ansi)(1))

        Beantworten(Sub(f)
                        Dim dialog = ParameterAendern(f)
                        dialog.txtVerfahrenNummer.Text = "88 07Neudorf"
                        dialog.txtVerfahrenBezeichnung.Text = "Umbau"
                        dialog.cmdSpeichern.PerformClick()
                    End Sub)
        Klicken(Function(h) h.TsmiParameter)

        Dim lines As String() = File.ReadAllLines(strecken, Ansi)
        Assert.Equal(Parameterzeile("1", "0"), lines(1))
        Assert.Equal(Kopfzeile("88 07Neudorf", "Umbau"), lines(0))
        Assert.Equal(Strecke(1, 2, 150000), lines(2))
        Ausfuehren(Sub()
                       Assert.Equal("88 07Neudorf", Hauptfenster.txtVerfahren.Text)
                       Assert.Equal("Umbau", Hauptfenster.txtBezeichnung.Text)
                   End Sub)
    End Sub

End Class
