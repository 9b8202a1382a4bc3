''' <summary>
''' Bearbeiten > Auswertung mit dem Stand-in der liniv.dll, Schwerewertinterpolation,
''' Schlüsseldatenbank und Parametereinstellungen mit dem Stand-in der NivFG.dll.
''' </summary>
Public Class AuswertungTests
    Inherits TestBasis

    ''' <summary>
    ''' Result files take the name Netz1 with another extension in the test folder, matching the
    ''' track file the tests create.
    ''' </summary>
    Private Function Ergebnis(ByVal endung As String) As String
        Return Path.Combine(Ordner, "Netz1" & endung)
    End Function

    ''' <summary>
    ''' Startet mit Schlüsseldatei und Schwereprogramm und öffnet die Streckendatei.
    ''' </summary>
    Private Sub Vorbereiten(ByVal strecken As String, Optional ByVal schluessel As String = Nothing, Optional ByVal schwereprogramm As String = "")
        ' Nothing writes a one-line key file. An explicit "" leaves the key-file setting empty,
        ' which the error test uses.
        If schluessel Is Nothing Then
            schluessel = Path.Combine(Ordner, "schluessel.txt")
            File.WriteAllText(schluessel, "Tab1;1;Wert")
        End If
        ' The settings written before start turn the version check off and set the key file and
        ' the gravity program.
        Starten("[Optionen]", "Versionsprüfung=False", "Schlüsseldatei=" & schluessel, "Schwereprogramm=" & schwereprogramm)
        Oeffnen(strecken)
    End Sub

    <Fact>
    Public Sub AuswertungSchreibtErgebnisseUndFragtVorDemUeberschreiben()
        Dim strecken As String = Netz(Ordner)
        Vorbereiten(strecken)
        ' Ein anderes Programm hält die Streckendatei zum Lesen offen
        Using New FileStream(strecken, FileMode.Open, FileAccess.Read, FileShare.Read)
            Klicken(Function(h) h.TsAuswertung)
        End Using

        ' Exactly one message is expected: the success report.
        Assert.Equal({"Auswertung: Auswertung erfolgreich beendet."}, Meldungen)
        Assert.Equal({"2 101.5000", "3 102.0000", "4 102.2500"}, File.ReadAllLines(Ergebnis(".asp")))
        Assert.Equal({"1 1000.000 2000.000 100.0000 981000.000"}, File.ReadAllLines(Ergebnis(".alt")))
        Assert.Equal(4, File.ReadAllLines(Ergebnis(".neu")).Length)
        Assert.Contains("L 3 4", File.ReadAllLines(Ergebnis(".azp")))
        Assert.Contains("Strecken:        3", File.ReadAllText(Ergebnis(".prt")))
        ' After a clean run the error file exists and is empty.
        Assert.Equal("", File.ReadAllText(Ergebnis(".fhl")))
        Assert.Contains("Drucken=False", File.ReadAllText(Ergebnis(".ini")))

        ' The marker "alt" shows whether the second run rewrites the file.
        File.WriteAllText(Ergebnis(".asp"), "alt")
        Meldungen.Clear()
        ' The answer No to the overwrite question must leave the file unchanged; that question is
        ' the only message.
        Beantworten(Antwort(DialogResult.No))
        Klicken(Function(h) h.TsmiAuswertung)
        Assert.Equal("alt", File.ReadAllText(Ergebnis(".asp")))
        Assert.Single(Meldungen)

        ' The answer Yes lets the run overwrite the marker with real results.
        Beantworten(Antwort(DialogResult.Yes))
        Klicken(Function(h) h.TsmiAuswertung)
        Assert.Equal("2 101.5000", File.ReadAllLines(Ergebnis(".asp"))(0))
    End Sub

    <Fact>
    Public Sub AnbindungAnDenNachweisNimmtDieSekundaerePunktdateiUndBietetDiePunktlisteAn()
        ' Only the first three lines of the .p file are kept, and point 4 exists only in the .pn
        ' file. So a successful run proves the secondary point file was used.
        Dim strecken As String = Netz(Ordner, p20:="1")
        File.WriteAllLines(Ergebnis(".p"), File.ReadAllLines(Ergebnis(".p")).Take(3))
        File.WriteAllLines(Ergebnis(".pn"), {"4 1000.0 2100.0"})
        Vorbereiten(strecken)
        Klicken(Function(h) h.TsAuswertung)
        ' The first run's dialogs get no queued answer and are cancelled. The two Yes answers are
        ' for the second run.
        Beantworten(Antwort(DialogResult.Yes), Antwort(DialogResult.Yes))
        Klicken(Function(h) h.TsAuswertung)

        Assert.Equal(5, Meldungen.Count)
        Assert.Contains(Ergebnis(".pkl"), Meldungen(3))
        Assert.Equal(4, File.ReadAllLines(Ergebnis(".pkl")).Length)
        Assert.Equal("Auswertung: Auswertung erfolgreich beendet.", Meldungen(4))
    End Sub

    <Fact>
    Public Sub FehlerDerAuswertungWerdenGemeldet()
        ' Track 2-99 refers to point 99, which no point file contains, so the run must list it in
        ' the error file.
        Dim strecken As String = Verfahren(Ordner, "Netz1", Parameterzeile("0", "0"), {Strecke(1, 2, 100), Strecke(2, 99, 100)},
                                           {"1 1000.0 2000.0 100.0", "2 1100.0 2000.0"})
        ' Zuerst ist keine Schlüsseldatei eingestellt, dann eine, die fehlt
        Vorbereiten(strecken, schluessel:="")
        Klicken(Function(h) h.TsAuswertung)
        ' The text box belongs to the UI thread, so it is changed there through Ausfuehren.
        Ausfuehren(Sub() Liniv.My.MyProject.Forms.FrmOptionen.txtSchluesseldatei.Text = Path.Combine(Ordner, "fehlt.txt"))
        Klicken(Function(h) h.TsAuswertung)
        File.WriteAllText(Path.Combine(Ordner, "fehlt.txt"), "")
        Klicken(Function(h) h.TsAuswertung)

        Assert.Equal(3, Meldungen.Count)
        Assert.StartsWith("Auswertung: Schluesseldatei nicht gefunden", Meldungen(0))
        Assert.StartsWith("Auswertung: Schluesseldatei nicht gefunden", Meldungen(1))
        Assert.Contains(Ergebnis(".fhl"), Meldungen(2))
        Assert.Equal({"Punkt 99 fehlt in den Punktdateien"}, File.ReadAllLines(Ergebnis(".fhl")))
    End Sub

    <Fact>
    Public Sub FehlendeSchwerewerteFuehrenZurSchwerewertinterpolation()
        Dim programm As String = Me.Programm("schwere")
        Vorbereiten(Netz(Ordner, p3:="1"), schwereprogramm:=programm)
        ' Yes answers the interpolation question; its text is checked in the first message.
        Beantworten(Antwort(DialogResult.Yes))
        Klicken(Function(h) h.TsAuswertung)

        Assert.Equal(2, Meldungen.Count)
        Assert.Contains("Schwerewertinterpolation durchführen?", Meldungen(0))
        ' Points 3 and 4 are written with "- -" in place of gravity values.
        Assert.Equal({"3 1100.000 2100.000 - -", "4 1000.000 2100.000 - -"}, File.ReadAllLines(Ergebnis(".swd")))
        ' The gravity program must be started with the procedure ini and the switch "/l".
        Assert.Equal(programm & " " & Ergebnis(".ini") & "/l", Aufrufe())
        Dim ini As String = File.ReadAllText(Ergebnis(".ini"))
        Assert.Contains("[Schwerin]", ini)
        Assert.Contains("Name PunktDateiIn=" & Ergebnis(".swd"), ini)
        Assert.Contains("ArchivJahr=1987", ini)
        Assert.Contains("ArchivAktNr=12", ini)
        Assert.Contains("Arbeitsname=Musterdorf", ini)

        ' With the program setting cleared, the second message must report the missing program.
        Ausfuehren(Sub() Liniv.My.MyProject.Forms.FrmOptionen.txtSchwereprogramm.Text = "")
        Meldungen.Clear()
        Beantworten(Antwort(DialogResult.Yes))
        Klicken(Function(h) h.TsAuswertung)
        Assert.Equal("Schwerewertinterpolation: Schwereinterpolationsprogramm nicht gefunden.", Meldungen(1))
    End Sub

    <Fact>
    Public Sub SchluesseldatenbankWirdFuerDieAuswertungAlsTextdateiGelesen()
        Dim datenbank As String = Path.Combine(Ordner, "nivschl.accdb")
        File.WriteAllLines(datenbank, {"Tab1;1;Höhe", "Tab2;2;Lage"})
        ' The key table is exported to this file in the Personal folder. The protocol must name
        ' it, and it must be gone after the run.
        Dim tmpDatei As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "db2tmp.txt")
        ' The database path is passed as the key-file setting.
        Vorbereiten(Netz(Ordner), datenbank)
        Klicken(Function(h) h.TsAuswertung)

        Assert.Equal({"Auswertung: Auswertung erfolgreich beendet."}, Meldungen)
        Assert.Contains("Schluesseldatei: " & tmpDatei, File.ReadAllText(Ergebnis(".prt")))
        Assert.False(File.Exists(tmpDatei))
        Assert.Contains("Datenbank=" & datenbank, File.ReadAllText(Ergebnis(".ini")))

        Dim fehler As String = ""
        ' A missing database must set the error text and leave no temporary file.
        Ausfuehren(Sub() Hauptfenster.SchluesseldatenbankLesen(fehler, Path.Combine(Ordner, "fehlt.accdb"), tmpDatei))
        Assert.Equal("Schlüsseldatenbankdatei nicht gefunden", fehler)
        Assert.False(File.Exists(tmpDatei))
    End Sub

    <Fact>
    Public Sub ParametereinstellungenZeigenLaenderUndSetzenStandardwerte()
        Dim strecken As String = Netz(Ordner)
        Vorbereiten(strecken)
        ' These checks run inside the dialog answer on the UI thread. A failed assertion there
        ' comes back from Ausfuehren as "Antwort fehlgeschlagen".
        Beantworten(Sub(f)
                        Dim dialog = CType(f, FrmParameter)
                        Assert.Equal(40, dialog.grd.RowCount)
                        ' Row 18 shows 16 choices in the list, and its current value is checked
                        ' against the grid.
                        ZeileKlicken(dialog, 18)
                        Assert.Equal(16, dialog.cmbBezeichnung.Items.Count)
                        Assert.Equal("8 = Baden-Württemberg", dialog.cmbBezeichnung.Items(7))
                        Assert.Equal("1 = Schleswig-Holstein", dialog.grd.Item(1, 18).Value)

                        ZeileKlicken(dialog, 39)
                        dialog.cmbBezeichnung.SelectedIndex = 0
                        Assert.Equal("0 = DHHN12 - NOR", dialog.grd.Item(1, 39).Value)
                        ' cmdStandard resets only the selected row to its default value.
                        dialog.cmdStandard.PerformClick()
                        Assert.Equal("4 = DHHN2016 - NHR", dialog.grd.Item(1, 39).Value)

                        ' Die Liste gehört nach "Alle Standardwerte setzen" weiter zur gewählten Zeile
                        ZeileKlicken(dialog, 2)
                        dialog.cmdStandardAlle.PerformClick()
                        Assert.Equal("2 = Normalhöhenreduktion", dialog.grd.Item(1, 2).Value)
                        ' After all defaults are set, choosing index 1 changes row 2. The saved
                        ' parameter line must equal Parameterzeile("1", "0").
                        dialog.cmbBezeichnung.SelectedIndex = 1
                        dialog.cmdSpeichern.PerformClick()
                    End Sub)
        Klicken(Function(h) h.TsmiParameter)

        ' The track file is read in the same code page the program writes it in.
        Assert.Equal(Parameterzeile("1", "0"), File.ReadAllLines(strecken, Ansi)(1))
    End Sub

End Class
