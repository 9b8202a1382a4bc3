''' <summary>
''' Shows the 40 control parameters of the current procedure in a two-column grid and lets the user
''' pick one code per parameter from a drop-down list. On Shown it builds a table with a title,
''' option entries of the form "code = text" and a default position for each parameter, with the
''' options of parameter 19 fetched through API. It then decodes the two-character fields of
''' API.objVerfahren.Parameter into the grid. Grid row r belongs to table entry r + 1, the list
''' holds the options of the clicked row, and choosing an entry writes it into that row's second
''' cell. Saving and closing both re-encode the grid and compare it with the stored line, so saving
''' happens only on change and closing asks before discarding.
''' </summary>
Public Class FrmParameter

    ''' <summary>
    ''' Wert(0) is never filled, and options start at index 1 so that list position p corresponds to
    ''' Wert(p + 1). Norm is the Wert index of the default option, not its code: for parameter 6,
    ''' Norm 3 selects "30 = Verbesserung: 0,0030 M/KM".
    ''' </summary>
    Private Structure Param
        Dim Titel As String
        Dim Norm As Integer
        Dim Wert() As String
    End Structure

    ''' <summary>
    ''' Entries 1 to 40 are used, one per grid row, and entry 0 stays empty. FrmParameter_Shown
    ''' fills the table before ParameterlisteSetzen or any handler reads it.
    ''' </summary>
    Private Parameter(40) As Param

    Private Sub ParameterlisteSetzen()

        ' diese Prozedur zeigt die Parameterzeile des Verfahrens 
        ' zusammen mit den Parameterbezeichnungsliste für den Benutzer an

        Dim i As Integer
        Dim aktKennung As Integer = 0
        Dim aktParamZeile As String = ""

        grd.RowCount = 0

        For i = 1 To 40
            Try
                ' Parameter i occupies the two characters starting at (i - 1) * 2. A line starting
                ' "01 2" gives 1 for parameter 1 and 2 for parameter 2, because the conversion
                ' accepts a leading space. A line that is too short, or holds blanks or
                ' non-digits, gives 0 through the catch.
                aktKennung = CType(API.objVerfahren.Parameter.Substring(((i - 1) * 2), 2), Integer)

            Catch ex As Exception
                aktKennung = 0
            End Try

            Dim j As Integer

            aktParamZeile = ""
            ' Count on an array is its length, so j runs from 1 up to the upper bound. The integer
            ' before the first "=" is compared, so "1 = ..." matches 1 whatever the spacing. If
            ' several options share a code the last one wins, and with no match the value cell
            ' stays empty.
            For j = 1 To Parameter(i).Wert.Count - 1
                Dim kennung As Integer
                kennung = CType(Parameter(i).Wert(j).Split("=".ToCharArray, 2)(0), Integer)
                If kennung = aktKennung Then aktParamZeile = Parameter(i).Wert(j)
            Next

            grd.Rows.Add(Parameter(i).Titel, aktParamZeile)
        Next

        ' Row 0 is made current and the list is filled with parameter 1's options, the same steps
        ' Grd_CellClick takes for a clicked row, so the label, list and current row agree from the
        ' start.
        grd.CurrentCell = grd.Item(0, 0)
        lblBezeichnung.Text = grd.CurrentRow.Cells(0).Value.ToString
        cmbBezeichnung.Items.Clear()

        For z = 1 To Parameter(1).Wert.Count - 1
            cmbBezeichnung.Items.Add(Parameter(1).Wert(z))
        Next

        ' Setting Text to a value equal to a list item selects that item, which raises
        ' SelectedValueChanged and writes the same entry back into the cell.
        cmbBezeichnung.Text = grd.CurrentRow.Cells(1).Value.ToString


    End Sub

    Private Sub FrmParameter_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' Each ReDim sizes Wert to the number of options and leaves slot 0 empty. Norm must lie
        ' between 1 and that bound, because both default buttons index Wert with it.
        ReDim Parameter(1).Wert(2)
        Parameter(1).Titel = "1. Gewichtsansatz der Niv-Linien"
        Parameter(1).Norm = 1
        Parameter(1).Wert(1) = "0 = 1/Linienlänge in [Km]"
        Parameter(1).Wert(2) = "1 = 10/Linienlänge in [Km]"

        ReDim Parameter(2).Wert(3)
        Parameter(2).Titel = "2. Gewichtsansatz der Anschlusspunkte"
        Parameter(2).Norm = 2
        Parameter(2).Wert(1) = "0 = Individuelle Festlegung 10Exp(A) wobei a=Parameter i.d. Spalten 14-15"
        Parameter(2).Wert(2) = "1 = Geringes Gewicht (Diagnoseausgleichung)"
        Parameter(2).Wert(3) = "2 = Hohes Gewicht (Zwangsausgleichung)"

        ReDim Parameter(3).Wert(3)
        Parameter(3).Titel = "3. Schwerereduktion anbringen"
        Parameter(3).Norm = 3
        Parameter(3).Wert(1) = "0 = Keine Schwerereduktion"
        Parameter(3).Wert(2) = "1 = Normalorthometrische Reduktion"
        Parameter(3).Wert(3) = "2 = Normalhöhenreduktion"

        ReDim Parameter(4).Wert(2)
        Parameter(4).Titel = "4. Vergleich Messweg-Luftlinie"
        Parameter(4).Norm = 1
        Parameter(4).Wert(1) = "0 = Ja"
        Parameter(4).Wert(2) = "1 = Nein"

        ReDim Parameter(5).Wert(2)
        Parameter(5).Titel = "5. Stichstrecken in Netzausgleichung"
        Parameter(5).Norm = 1
        Parameter(5).Wert(1) = "0 = Nein"
        Parameter(5).Wert(2) = "1 = Ja"

        ReDim Parameter(6).Wert(3)
        Parameter(6).Titel = "6. Vergleich für die Suche grober Fehler"   ' Parameter 6
        Parameter(6).Norm = 3
        Parameter(6).Wert(1) = "10 = Verbesserung: 0,0010 M/KM"
        Parameter(6).Wert(2) = "20 = Verbesserung: 0,0020 M/KM"
        Parameter(6).Wert(3) = "30 = Verbesserung: 0,0030 M/KM"

        ReDim Parameter(7).Wert(4)
        Parameter(7).Titel = "7. Schreiben von Ergebnisdateien"
        Parameter(7).Norm = 1
        Parameter(7).Wert(1) = "0 = Keine neuen Verfahrensdatei"
        Parameter(7).Wert(2) = "1 = Neue verfahrensdatei (alte Höhen)"
        Parameter(7).Wert(3) = "2 = Neue verfahrensdatei (neue Höhen)"
        Parameter(7).Wert(4) = "3 = Datei zur Fortführung des Nachweises"

        ReDim Parameter(8).Wert(8)
        Parameter(8).Titel = "8. Fehlerformel für Zu und Zh"
        Parameter(8).Norm = 2
        Parameter(8).Wert(1) = "0 = Keine Angabe, grundsätzlich kein Vergleich"
        Parameter(8).Wert(2) = "1 = 1. Ordnung"
        Parameter(8).Wert(3) = "2 = 2. Ordnung"
        Parameter(8).Wert(4) = "3 = 3. Ordnung"
        Parameter(8).Wert(5) = "4 = 4. Ordnung"
        Parameter(8).Wert(6) = "7 = Keine Fehlergrenze, grundsätzlich kein Vergleich"
        Parameter(8).Wert(7) = "8 = Einfachmessung"
        Parameter(8).Wert(8) = "9 = 4. Ordnung einfach"

        ReDim Parameter(9).Wert(2)
        Parameter(9).Titel = "9. Datei zur Kartierung des Netzrisses"
        Parameter(9).Norm = 1
        Parameter(9).Wert(1) = "0 = Nein"
        Parameter(9).Wert(2) = "1 = Ja"

        ReDim Parameter(10).Wert(4)
        Parameter(10).Titel = "10. Steuerung des Gesamtablaufs"
        Parameter(10).Norm = 1
        Parameter(10).Wert(1) = "0 = Das gesamte Programm läuft ab"
        Parameter(10).Wert(2) = "1 = STOP nach der Netzausgleichung (keine Linienverzeichnisse)"
        Parameter(10).Wert(3) = "2 = N I C H T     B E L E G T"
        Parameter(10).Wert(4) = "3 = Nur Netzriss ohne Ausgleichung"

        ReDim Parameter(11).Wert(1)
        Parameter(11).Titel = "11. N I C H T     B E L E G T"
        Parameter(11).Norm = 1
        Parameter(11).Wert(1) = "0 = Nicht belegt"

        ReDim Parameter(12).Wert(1)
        Parameter(12).Titel = "12. N I C H T     B E L E G T"
        Parameter(12).Norm = 1
        Parameter(12).Wert(1) = "0 = Nicht belegt"

        ReDim Parameter(13).Wert(1)
        Parameter(13).Titel = "13. N I C H T     B E L E G T"
        Parameter(13).Norm = 1
        Parameter(13).Wert(1) = "0 = Nicht belegt"

        ReDim Parameter(14).Wert(1)
        Parameter(14).Titel = "14. N I C H T     B E L E G T"
        Parameter(14).Norm = 1
        Parameter(14).Wert(1) = "0 = Nicht belegt"

        ReDim Parameter(15).Wert(1)
        Parameter(15).Titel = "15. N I C H T     B E L E G T"
        Parameter(15).Norm = 1
        Parameter(15).Wert(1) = "0 = Nicht belegt"

        ReDim Parameter(16).Wert(1)
        Parameter(16).Titel = "16. N I C H T     B E L E G T"
        Parameter(16).Norm = 1
        Parameter(16).Wert(1) = "0 = Nicht belegt"

        ReDim Parameter(17).Wert(1)
        Parameter(17).Titel = "17. N I C H T     B E L E G T"
        Parameter(17).Norm = 1
        Parameter(17).Wert(1) = "0 = Nicht belegt"

        ReDim Parameter(18).Wert(1)
        Parameter(18).Titel = "18. N I C H T     B E L E G T"
        Parameter(18).Norm = 1
        Parameter(18).Wert(1) = "0 = Nicht belegt"

        ' Parameter 19 gets no fixed options here; its Wert is sized and filled from the country
        ' list below.
        Parameter(19).Titel = "19. Länder- /Institutsname"
        Parameter(19).Norm = 1

        Dim i, CountLaender, lrtn As Integer
        Dim LaenderText As String = ""

        ' The count sizes both LaenderID and Parameter(19).Wert, so it must be read before either
        ' array is dimensioned.
        API.GetAnzahlLaender(CountLaender)

        Dim LaenderFields() As String
        Dim LaenderID(CountLaender) As Integer
        ReDim Parameter(19).Wert(CountLaender)

        ' After this call the loop reads the identifiers at positions 0 to CountLaender - 1 of
        ' LaenderID.
        API.GetLaenderkennungen(LaenderID(0))
        For i = 0 To CountLaender - 1
            ' The text is passed as a buffer of 255 spaces, and the result is trimmed before it is
            ' split.
            LaenderText = Space(255)
            API.GetInfoLand(LaenderID(i), LaenderText, lrtn)
            LaenderText = LaenderText.Trim
            ' Only the first comma splits, so a name that contains commas stays whole. The part
            ' before the comma becomes the code, so "5,Name" becomes "5 = Name".
            LaenderFields = LaenderText.Split(",".ToCharArray, 2)
            Parameter(19).Wert(i + 1) = LaenderFields(0) & " = " & LaenderFields(1)
        Next

        ReDim Parameter(20).Wert(2)
        Parameter(20).Titel = "20. Punktdaten"
        Parameter(20).Norm = 1
        Parameter(20).Wert(1) = "0 = Punktdaten nur aus der Primärpunktdatei"
        Parameter(20).Wert(2) = "1 = Punktdaten aus Primär- und Sekundärpunktdatei (Nachweis)"

        ReDim Parameter(21).Wert(7)
        Parameter(21).Titel = "21. Höhenunterschied (Delta H [1/100 mm] * 10Exp.-J)"
        Parameter(21).Norm = 1
        Parameter(21).Wert(1) = "0 = Meter [mm/100](Standard)"
        Parameter(21).Wert(2) = "2 = J=2 Millimeter [mm]"
        Parameter(21).Wert(3) = "3 = J=3 Zentimeter [cm]"
        Parameter(21).Wert(4) = "4 = J=4 Dezimeter [dm]"
        Parameter(21).Wert(5) = "6 = J=6 Meter * 10"
        Parameter(21).Wert(6) = "7 = J=7 Hektometer [hm]"
        Parameter(21).Wert(7) = "8 = J=8 Kilometer [km]"

        ReDim Parameter(22).Wert(5)
        Parameter(22).Titel = "22. Messweg (s [Decameter] * 10Exp.-J)"
        Parameter(22).Norm = 1
        Parameter(22).Wert(1) = "0 = Dekameter (Standard)"
        Parameter(22).Wert(2) = "1 = J=1 hektometer [hm]"
        Parameter(22).Wert(3) = "3 = J=3 Kilometer * 10"
        Parameter(22).Wert(4) = "4 = J=4 Kilometer * 100"
        Parameter(22).Wert(5) = "5 = J=5 Kilometer * 1000"

        ReDim Parameter(23).Wert(2)
        Parameter(23).Titel = "23. Protokoll der eingegebenen Niv-Strecken"
        Parameter(23).Norm = 1
        Parameter(23).Wert(1) = "0 = Nein (nur Summenkontrollzeilen)"
        Parameter(23).Wert(2) = "1 = Ja (mit Liste der Niv-Strecken)"

        ReDim Parameter(24).Wert(3)
        Parameter(24).Titel = "24. Protokoll der eingegebenen Punktdatei"
        Parameter(24).Norm = 3
        Parameter(24).Wert(1) = "0 = Keine Liste der Punktdaten"
        Parameter(24).Wert(2) = "1 = Zusätzliche Liste während des Einlesens"
        Parameter(24).Wert(3) = "2 = Sortierte Liste"

        ReDim Parameter(25).Wert(2)
        Parameter(25).Titel = "25. Protokoll der Schwerereduktion"
        Parameter(25).Norm = 1
        Parameter(25).Wert(1) = "0 = Kein Ausdruck"
        Parameter(25).Wert(2) = "1 = Ausdruck der Eingabe- und Berechnungswerte"

        ReDim Parameter(26).Wert(2)
        Parameter(26).Titel = "26. Punktübersicht"
        Parameter(26).Norm = 1
        Parameter(26).Wert(1) = "0 = Ja"
        Parameter(26).Wert(2) = "1 = Nein"

        ReDim Parameter(27).Wert(1)
        Parameter(27).Titel = "27. N I C H T     B E L E G T"
        Parameter(27).Norm = 1
        Parameter(27).Wert(1) = "0 = Nicht belegt"

        ReDim Parameter(28).Wert(1)
        Parameter(28).Titel = "28. N I C H T     B E L E G T"
        Parameter(28).Norm = 1
        Parameter(28).Wert(1) = "0 = Nicht belegt"

        ReDim Parameter(29).Wert(1)
        Parameter(29).Titel = "29. N I C H T     B E L E G T"
        Parameter(29).Norm = 1
        Parameter(29).Wert(1) = "0 = Nicht belegt"

        ReDim Parameter(30).Wert(2)
        Parameter(30).Titel = "30. Schleifenübersicht"
        Parameter(30).Norm = 1
        Parameter(30).Wert(1) = "0 = Ja"
        Parameter(30).Wert(2) = "1 = Nein"

        ReDim Parameter(31).Wert(2)
        Parameter(31).Titel = "31. Protokoll der Schleifenberechnung"
        Parameter(31).Norm = 1
        Parameter(31).Wert(1) = "0 = Ja"
        Parameter(31).Wert(2) = "1 = Nein"

        ReDim Parameter(32).Wert(2)
        Parameter(32).Titel = "32. Protokoll der Koordinatenumformung"
        Parameter(32).Norm = 1
        Parameter(32).Wert(1) = "0 = Nein"
        Parameter(32).Wert(2) = "1 = Ja"

        ReDim Parameter(33).Wert(1)
        Parameter(33).Titel = "33. N I C H T     B E L E G T"
        Parameter(33).Norm = 1
        Parameter(33).Wert(1) = "0 = Nicht belegt"

        ReDim Parameter(34).Wert(2)
        Parameter(34).Titel = "34. Anzahl der Dezimalstellen für die Ausgabe der Höhen"     ' Parameter 34
        Parameter(34).Norm = 1
        Parameter(34).Wert(1) = "3 = 3"
        Parameter(34).Wert(2) = "4 = 4"

        ReDim Parameter(35).Wert(2)
        Parameter(35).Titel = "35. Punktliste der endgültigen Höhen"
        Parameter(35).Norm = 1
        Parameter(35).Wert(1) = "0 = Ja (entfällt bei Diagnose)"
        Parameter(35).Wert(2) = "1 = Nein"

        ReDim Parameter(36).Wert(1)
        Parameter(36).Titel = "36. N I C H T     B E L E G T"
        Parameter(36).Norm = 1
        Parameter(36).Wert(1) = "0 = Nicht belegt"

        ReDim Parameter(37).Wert(2)
        Parameter(37).Titel = "37. Ausdruck der Linienverzeichnisse, die nur eine Strecke enthalten"
        Parameter(37).Norm = 1
        Parameter(37).Wert(1) = "0 = Ja"
        Parameter(37).Wert(2) = "1 = Nein"

        ReDim Parameter(38).Wert(2)
        Parameter(38).Titel = "38. Platzbedarf der Druckerausgabe"
        Parameter(38).Norm = 1
        Parameter(38).Wert(1) = "0 = 66 Zeilen DIN A4 hoch"
        Parameter(38).Wert(2) = "1 = 40 Zeilen DIN A4 quer"

        ReDim Parameter(39).Wert(2)
        Parameter(39).Titel = "39. Zerstörungsvermerk im Linienverzeichnis"
        Parameter(39).Norm = 1
        Parameter(39).Wert(1) = "0 = Ja"
        Parameter(39).Wert(2) = "1 = Nein"

        ReDim Parameter(40).Wert(5)
        Parameter(40).Titel = "40. Höhensystem"
        Parameter(40).Norm = 5
        Parameter(40).Wert(1) = "0 = DHHN12 - NOR"
        Parameter(40).Wert(2) = "1 = DHHN85 - NOR"
        Parameter(40).Wert(3) = "2 = DHHN92 - NHR"
        Parameter(40).Wert(4) = "3 = Eigenes Höhensystem (Steuerparameter 3 wirkt)"
        Parameter(40).Wert(5) = "4 = DHHN2016 - NHR"

        ' This must run after the whole table is built, because it reads every entry from 1 to 40.
        ParameterlisteSetzen()
        ' Setting these boxes raises their TextChanged handlers, which write the trimmed values
        ' straight back into API.objVerfahren.
        txtVerfahrenNummer.Text = API.objVerfahren.Kennung.Trim
        txtVerfahrenBezeichnung.Text = API.objVerfahren.Bezeichnung.Trim

    End Sub

    Private Sub Grd_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grd.CellClick
        lblBezeichnung.Text = grd.CurrentRow.Cells(0).Value.ToString
        cmbBezeichnung.Items.Clear()

        ' Row index r maps to table entry r + 1. Clearing Items first can raise
        ' SelectedValueChanged with index -1, which that handler ignores.
        For z = 1 To Parameter(grd.CurrentRow.Index + 1).Wert.Count - 1
            cmbBezeichnung.Items.Add(Parameter(grd.CurrentRow.Index + 1).Wert(z))
        Next
        cmbBezeichnung.Text = grd.CurrentRow.Cells(1).Value.ToString
    End Sub

    Private Sub CmbBezeichnung_SelectedIndexChanged(sender As Object, e As EventArgs)
        grd.CurrentRow.Cells(1).Value = cmbBezeichnung.Text
    End Sub

    Private Sub CmbBezeichnung_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbBezeichnung.SelectedValueChanged
        Try
            ' A selection index of -1 would map to Wert(0), which is never set, so the cell keeps
            ' its value.
            If cmbBezeichnung.SelectedIndex < 0 Then Exit Sub
            ' List position p maps to Wert(p + 1), so choosing the third entry of parameter 3
            ' writes "2 = Normalhöhenreduktion". The cell receives the full option text, not only
            ' the code.
            grd.CurrentRow.Cells(1).Value = Parameter(grd.CurrentRow.Index + 1).Wert(cmbBezeichnung.SelectedIndex + 1)
        Catch ex As Exception
            ' Falsche Auswahl (errechnet sich bei der Neubelegung der combobox
        End Try
    End Sub

    Private Sub CmdStandard_Click(sender As Object, e As EventArgs) Handles cmdStandard.Click
        ' Norm is used as a Wert index, so for row 1 (parameter 2, Norm 2) this sets "1 = Geringes
        ' Gewicht (Diagnoseausgleichung)". The cell is not written here; selecting the matching
        ' item raises SelectedValueChanged, which updates it.
        cmbBezeichnung.Text = Parameter(grd.CurrentRow.Index + 1).Wert(Parameter(grd.CurrentRow.Index + 1).Norm)
    End Sub


    ''' <summary>
    ''' Writes the cells directly without touching the list or the current row, so the list keeps
    ''' its old selection and still belongs to the current row.
    ''' </summary>
    Private Sub CmdStandardAlle_Click(sender As Object, e As EventArgs) Handles cmdStandardAlle.Click
        For intRowCounter As Integer = 1 To 40
            ' Row intRowCounter - 1 receives Wert(Norm) of entry intRowCounter, so the last row
            ' gets "4 = DHHN2016 - NHR".
            grd.Item(1, intRowCounter - 1).Value = Parameter(intRowCounter).Wert(Parameter(intRowCounter).Norm)
        Next
    End Sub

    ''' <summary>
    ''' Builds the stored form of the grid: 40 fields of two characters each, followed by "   %",
    ''' which makes 84 characters in all. Only the text before the first "=" of each cell is kept.
    ''' </summary>
    Private Function GetParameter() As String
        Dim ParamZeile As String = ""
        Dim felder() As String

        For alleParameterCounter As Integer = 1 To 40
            ' The cells are read without moving CurrentCell, so the current row still belongs to
            ' the label and list of the last clicked parameter.
            ' An empty cell gives an empty code, which is written as two spaces.
            felder = grd.Item(1, alleParameterCounter - 1).Value.ToString.Split("=".ToCharArray, 2)
            ' Trim and PadLeft(2) right-align the code: "1 = ..." gives " 1" and "30 = ..." gives
            ' "30". PadLeft never shortens, so a code longer than two characters would widen its
            ' field and shift every later one.
            ParamZeile += felder(0).Trim.PadLeft(2)
        Next

        ParamZeile += "   %"
        GetParameter = ParamZeile
    End Function

    ''' <summary>
    ''' String.Equals compares ordinally, so a difference in any single character, including spacing
    ''' or the trailing "   %", counts as a change. A stored line of Nothing also counts as changed.
    ''' </summary>
    Private Function CheckParameterDirty(ParamZeile As String) As Boolean
        If ParamZeile.Equals(API.objVerfahren.Parameter) Then
            CheckParameterDirty = False
        Else
            CheckParameterDirty = True
        End If
    End Function

    Private Sub CmdSpeichern_Click(sender As Object, e As EventArgs) Handles cmdSpeichern.Click

        Dim ParamZeile As String = GetParameter()

        ' Nothing is written when the line is unchanged. The Save of the procedure file below then
        ' does not run either, even though the TextChanged handlers have already changed Kennung
        ' and Bezeichnung in API.objVerfahren.
        If CheckParameterDirty(ParamZeile) Then
            ' The new line is assigned before Close, so the check in FrmParameter_FormClosing
            ' compares equal and the discard prompt does not appear after a save.
            API.objVerfahren.Parameter = ParamZeile
            API.objVerfahren.ParameterSave()

            API.objVerfahren.Save(API.objVerfahren.Verfahrensdatei, "", "", False)

        End If

        Me.Close()
    End Sub

    Private Sub CmdSchliessen_Click(sender As Object, e As EventArgs) Handles cmdSchliessen.Click
        Me.Close()
    End Sub

    Private Sub TxtVerfahrenNummer_TextChanged(sender As Object, e As EventArgs) Handles txtVerfahrenNummer.TextChanged
        ' The value goes into API.objVerfahren on every keystroke, and it is not reset when the
        ' user discards changes on closing.
        API.objVerfahren.Kennung = txtVerfahrenNummer.Text
    End Sub

    Private Sub TxtVerfahrenBezeichnung_TextChanged(sender As Object, e As EventArgs) Handles txtVerfahrenBezeichnung.TextChanged
        API.objVerfahren.Bezeichnung = txtVerfahrenBezeichnung.Text
    End Sub

    ''' <summary>
    ''' Runs for every way of closing, including after CmdSpeichern and CmdSchliessen, and
    ''' re-encodes the grid with GetParameter. Choosing OK lets the close proceed without writing
    ''' the grid, and Cancel keeps the form open.
    ''' </summary>
    Private Sub FrmParameter_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If CheckParameterDirty(GetParameter()) Then
            If MessageBox.Show("Änderungen verwerfen?", "Abbrechen - sind Sie sicher?", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub

End Class
