' Main window of the line levelling evaluation, built around the shared project object
' objVerfahren and the option controls of FrmOptionen, which most handlers read their paths from.
' On first display it reads the options and builds the recent-project menu. A project can be
' opened from a route file (.s), from which an .ini project file is derived, from an .ini file, or
' from a recent item. Each of these, and the parameter dialog, ends in VerfahrensdatenSetzen,
' which shows the data, records the project as recent and enables the menus. Other handlers open
' input and result files in the configured editor, merge routes from another route file and build
' a point list. The evaluation handler prepares the key data and converts input files to a
' single-byte encoding, saves the project file, calls L8GROS with fixed-size string buffers and
' reports the outcome.
Imports System.IO
Imports API
Imports SchluesseldateiLib

Public Class FrmMain

    Public Sub New()
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Runs when the window is first displayed. The options are read before anything else because
    ''' the update check below reads ChkUpdateprüfung, and later handlers read editor, folder and
    ''' key-file paths from the FrmOptionen controls.
    ''' </summary>
    Private Sub FrmMain_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        ' Optionen lesen
        FrmOptionen.ReadOptionen()

        ' Verfahrensliste anzeigen
        VerfahrenslisteShow()

        ' The version text is appended to the design-time title; VerfahrensdatenSetzen later
        ' replaces the whole title, so the version text disappears once a project is opened.
        Me.Text = Me.Text & "  " & API.Versionen.Versionsinfo

        ' Prüfung auf neue Version
        If FrmOptionen.ChkUpdateprüfung.Checked = True And
            Not API.Versionen.IsExecutedInIDE Then
            ' Runs only when enabled in the options and the program is not running inside the
            ' development environment; both operands of And are evaluated.
            API.Versionen.UpdateCheck("")
        End If

    End Sub


    ''' <summary>
    ''' Returns True at the first byte equal to &amp;HC3 and False after reaching the end without
    ''' one, so the answer depends only on whether that single byte value occurs anywhere in the
    ''' file. Both exits close the reader and the stream.
    ''' </summary>
    Public Function IsUTF8Encoded(ByVal datei As String) As Boolean

        ' The file is opened for reading only, so a read-only file or one that another program
        ' holds open for reading can be checked.
        Dim stream As New FileStream(datei, FileMode.Open, FileAccess.Read)
        ' The BinaryReader decodes PeekChar with its default UTF-8 encoding; an invalid byte
        ' sequence can make PeekChar throw, which the empty Catch absorbs, so the method then
        ' falls through to return False unless &HC3 was already seen.
        Dim reader As New BinaryReader(stream)

        reader.BaseStream.Seek(0, SeekOrigin.Begin)

        Try
            ' PeekChar returns -1 at the end of the stream, while ReadByte advances one byte per
            ' pass, so a file of n bytes takes at most n passes.
            While reader.PeekChar() <> -1
                If reader.ReadByte() = &HC3 Then
                    reader.Close()
                    stream.Close()
                    Return True
                End If
            End While
        Catch ex As Exception
        End Try

        reader.Close()
        stream.Close()

        Return False

    End Function

    ''' <summary>
    ''' Rebuilds the nine fixed recent-project menu items from objVerfahren.Col. The entries are
    ''' shown in order, each item's text set to its entry, and the MVerfahrenN_Click handlers later
    ''' pass that text to objVerfahren.Read. Entries beyond the ninth are ignored, and an empty list
    ''' leaves all items hidden.
    ''' </summary>
    Private Sub VerfahrenslisteShow()
        ' Anzeige der "verwendeten Verfahrensliste" des Hauptfenster

        Dim intI As Integer = 0
        Dim auswahl As String

        ' Hiding every item first removes stale entries when the list has become shorter than at
        ' the last rebuild.
        mVerfahren1.Visible = False
        mVerfahren2.Visible = False
        mVerfahren3.Visible = False
        mVerfahren4.Visible = False
        mVerfahren5.Visible = False
        mVerfahren6.Visible = False
        mVerfahren7.Visible = False
        mVerfahren8.Visible = False
        mVerfahren9.Visible = False

        objVerfahren.ListReadRecentVerfahren()
        For Each auswahl In objVerfahren.Col
            intI = intI + 1
            ' intI counts the entries; with three entries, for example, items 1 to 3 become
            ' visible with those texts and items 4 to 9 stay hidden.
            Select Case intI
                Case 1
                    mVerfahren1.Visible = True
                    mVerfahren1.Text = auswahl
                Case 2
                    mVerfahren2.Visible = True
                    mVerfahren2.Text = auswahl
                Case 3
                    mVerfahren3.Visible = True
                    mVerfahren3.Text = auswahl
                Case 4
                    mVerfahren4.Visible = True
                    mVerfahren4.Text = auswahl
                Case 5
                    mVerfahren5.Visible = True
                    mVerfahren5.Text = auswahl
                Case 6
                    mVerfahren6.Visible = True
                    mVerfahren6.Text = auswahl
                Case 7
                    mVerfahren7.Visible = True
                    mVerfahren7.Text = auswahl
                Case 8
                    mVerfahren8.Visible = True
                    mVerfahren8.Text = auswahl
                Case 9
                    mVerfahren9.Visible = True
                    mVerfahren9.Text = auswahl
            End Select
        Next auswahl

    End Sub

    ''' <summary>
    ''' Shows the loaded project and registers it as recent. It fills the title and the text boxes
    ''' from objVerfahren, adds Verfahrensdatei to the list, saves the list and rebuilds the menu.
    ''' Only then does it enable the toolbar and the Bearbeiten and Datei menus. Callers must have
    ''' set objVerfahren.Verfahrensdatei before calling, because that is the value stored in the
    ''' recent list.
    ''' </summary>
    Private Sub VerfahrensdatenSetzen()
        ' Anzeige im Hauptfenster

        Text = "LINIV - " & objVerfahren.Kennung
        ' AuswertungStarten_Click reads txtDateiS, txtDateiP and txtDateiPN to decide which input
        ' files to convert, so these boxes must mirror objVerfahren.
        txtDateiS.Text = objVerfahren.Streckendatei
        txtDateiP.Text = objVerfahren.PunktdateiPrimaer
        txtDateiPN.Text = objVerfahren.PunktdateiSekundaer
        txtVerfahren.Text = objVerfahren.Kennung
        txtBezeichnung.Text = objVerfahren.Bezeichnung
        txtArt.Text = objVerfahren.Art
        txtHST.Text = objVerfahren.Höhenstatus

        ' Added before saving, so the saved list and the menu rebuilt below both include the
        ' current project.
        objVerfahren.ListAdd(objVerfahren.Verfahrensdatei)
        objVerfahren.ListSaveRecentVerfahren()
        ' Verfahrensliste aktualisieren
        VerfahrenslisteShow()
        ' Nothing in this file disables these again, so once any project has been opened they stay
        ' enabled.
        TsBar.Enabled = True
        TsmBearbeiten.Enabled = True
        TsmDatei.Enabled = True

    End Sub

    ''' <summary>
    ''' Exports the key tables of a database file into the text file datDatei through the ACE OLE DB
    ''' 12.0 provider. fehler is cleared at entry, so the caller treats any non-empty value as
    ''' failure. A missing database file sets a message and returns before the key object is
    ''' created. Errors from LinivSchluesseldatei come back through the same fehler parameter.
    ''' </summary>
    Public Sub SchluesseldatenbankLesen(ByRef fehler As String, ByVal accDatei As String, ByVal datDatei As String)
        ' Schlüsseldatenbank als ACC-Datei (MS ACCESS 2000) lesen und als DAT-Datei weitergeben
        ' accDatei  - Schlüsseldatei (ACC) (z.B. C:\temp\NIVSCHL.ACC
        ' datDatei  - temporäre Datei (z.B. C:\temp\db2tmp.txt

        fehler = ""
        If Not File.Exists(accDatei) Then
            fehler = "Schlüsseldatenbankdatei nicht gefunden"
            Exit Sub
        End If

        ' Initialisierung des Schlüssel-Objekts
        Dim schl As New ClsNivSchl

        ' Liste der Schlüsselübergabewerte (Tabellenbezeichnungen)
        Dim LstHolen As New List(Of String)

        ' Verbindung zur Schlüsseldatei (Datenbank) herstellen
        schl.Connect(accDatei, "Microsoft.ACE.OLEDB.12.0", "")

        ' Auslesen der Schlüssel und Übergabe der Werte an die Datei datDatei
        schl.LinivSchluesseldatei(schl.Con, fehler, -1, LstHolen, datDatei)

        ' Schließen der Datenbank und des Schlüssel-Objekts
        schl.Con.Close()
        ' The connection is closed first, then the key object itself.
        schl.Close()

    End Sub


#Region "Pulldown-Menu"

    ''' <summary>
    ''' Ends the whole application, not just this window.
    ''' </summary>
    Private Sub VerfahrenBeenden_Click(sender As Object, e As EventArgs) Handles mVerfahrenBeenden.Click
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Shown modally; the other handlers read the option controls directly each time, so changes
    ''' apply the next time they are used.
    ''' </summary>
    Private Sub Optionen_Click(sender As Object, e As EventArgs) Handles TsmiOptionen.Click
        FrmOptionen.ShowDialog()
    End Sub

    ''' <summary>
    ''' The parameter dialog opens only when the current route file exists. Afterwards the route
    ''' file is opened again and VerfahrensdatenSetzen runs, so the window shows the project as read
    ''' after the dialog closed and the project is registered as recent again.
    ''' </summary>
    Private Sub Parametereinstellungen_Click(sender As Object, e As EventArgs) Handles TsmiParameter.Click, TsParameter.Click
        ' Parametereinstellungen anzeigen
        If File.Exists(objVerfahren.Streckendatei) Then
            FrmParameter.ShowDialog()
            objVerfahren.Open(objVerfahren.Streckendatei)
            VerfahrensdatenSetzen()
        Else
            MsgBox("Es ist kein Verfahren gewählt oder die Verfahrensdatei wurde nicht gefunden", MsgBoxStyle.Information, "Parametereinstellungen")
        End If
    End Sub

    ''' <summary>
    ''' Starts a project from a route file (.s). After opening it, a project file with the same path
    ''' and extension .ini is written next to it; D:\Netz\A1.s, for example, gives D:\Netz\A1.ini.
    ''' Save is called with no key database, no time and False.
    ''' </summary>
    Private Sub VerfahrenAuswahlS_Click(sender As Object, e As EventArgs) Handles TsmiVerfahrenAuswahlS.Click
        ' Streckendatei für die Bearbeitung festlegen und eine INI-Datei erstellen
        Dim verDatei As String = ""

        DiaOpen.Title = "Streckendatei auswählen"
        ' The project folder from the options is used only when it exists; otherwise the dialog
        ' keeps its own starting folder.
        If Directory.Exists(FrmOptionen.txtVerfahren.Text) Then DiaOpen.InitialDirectory = FrmOptionen.txtVerfahren.Text
        DiaOpen.FileName = "*.s"
        ' RestoreDirectory makes the dialog restore the process's current directory after it
        ' closes, so the folder the user browsed to does not change how relative paths resolve
        ' elsewhere.
        DiaOpen.RestoreDirectory = True
        If DiaOpen.ShowDialog = DialogResult.OK Then
            If File.Exists(DiaOpen.FileName) Then
                objVerfahren.Open(DiaOpen.FileName)
                ' The .ini path is derived from objVerfahren.Streckendatei as set by Open, not
                ' from the dialog's file name directly.
                verDatei = Path.ChangeExtension(objVerfahren.Streckendatei, ".ini")
                objVerfahren.Save(verDatei, "", "", False)
                ' Set after Save and before VerfahrensdatenSetzen, so the .ini file, not the .s
                ' file, goes into the recent list that the recent items later pass to Read.
                objVerfahren.Verfahrensdatei = verDatei
                VerfahrensdatenSetzen()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens an existing project file. Read returns 0 on success; any other value shows a message
    ''' and the window is not refreshed.
    ''' </summary>
    Private Sub VerfahrenAuswahlINI_Click(sender As Object, e As EventArgs) Handles TsmiVerfahrenAuswahlINI.Click
        ' Verfahrensdatei für die Bearbeitung festlegen

        DiaOpen.Title = "Verfahrensdatei auswählen"
        ' Same folder rule as for route files: the option folder is used only if it exists.
        If Directory.Exists(FrmOptionen.txtVerfahren.Text) Then DiaOpen.InitialDirectory = FrmOptionen.txtVerfahren.Text
        DiaOpen.FileName = "*.ini"
        If DiaOpen.ShowDialog = DialogResult.OK Then
            If File.Exists(DiaOpen.FileName) Then

                If objVerfahren.Read(DiaOpen.FileName) = 0 Then
                    VerfahrensdatenSetzen()
                Else
                    MsgBox("Verfahrensdaten nicht gefunden", MsgBoxStyle.Information, "Verfahren öffnen")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each of the nine recent-item handlers passes its item's text, as set in VerfahrenslisteShow,
    ''' to Read and follows the .ini open path: 0 refreshes the window, anything else shows a
    ''' message.
    ''' </summary>
    Private Sub MVerfahren1_Click(sender As Object, e As EventArgs) Handles mVerfahren1.Click

        If objVerfahren.Read(mVerfahren1.Text) = 0 Then
            VerfahrensdatenSetzen()
        Else
            MsgBox("Verfahrensdaten nicht gefunden", MsgBoxStyle.Information, "Verfahren öffnen")
        End If
    End Sub

    Private Sub MVerfahren2_Click(sender As Object, e As EventArgs) Handles mVerfahren2.Click
        If objVerfahren.Read(mVerfahren2.Text) = 0 Then
            VerfahrensdatenSetzen()
        Else
            MsgBox("Verfahrensdaten nicht gefunden", MsgBoxStyle.Information, "Verfahren öffnen")
        End If

    End Sub

    Private Sub MVerfahren3_Click(sender As Object, e As EventArgs) Handles mVerfahren3.Click
        If objVerfahren.Read(mVerfahren3.Text) = 0 Then
            VerfahrensdatenSetzen()
        Else
            MsgBox("Verfahrensdaten nicht gefunden", MsgBoxStyle.Information, "Verfahren öffnen")
        End If

    End Sub

    Private Sub MVerfahren4_Click(sender As Object, e As EventArgs) Handles mVerfahren4.Click
        If objVerfahren.Read(mVerfahren4.Text) = 0 Then
            VerfahrensdatenSetzen()
        Else
            MsgBox("Verfahrensdaten nicht gefunden", MsgBoxStyle.Information, "Verfahren öffnen")
        End If

    End Sub

    Private Sub MVerfahren5_Click(sender As Object, e As EventArgs) Handles mVerfahren5.Click
        If objVerfahren.Read(mVerfahren5.Text) = 0 Then
            VerfahrensdatenSetzen()
        Else
            MsgBox("Verfahrensdaten nicht gefunden", MsgBoxStyle.Information, "Verfahren öffnen")
        End If

    End Sub

    Private Sub MVerfahren6_Click(sender As Object, e As EventArgs) Handles mVerfahren6.Click
        If objVerfahren.Read(mVerfahren6.Text) = 0 Then
            VerfahrensdatenSetzen()
        Else
            MsgBox("Verfahrensdaten nicht gefunden", MsgBoxStyle.Information, "Verfahren öffnen")
        End If

    End Sub

    Private Sub MVerfahren7_Click(sender As Object, e As EventArgs) Handles mVerfahren7.Click
        If objVerfahren.Read(mVerfahren7.Text) = 0 Then
            VerfahrensdatenSetzen()
        Else
            MsgBox("Verfahrensdaten nicht gefunden", MsgBoxStyle.Information, "Verfahren öffnen")
        End If

    End Sub

    Private Sub MVerfahren8_Click(sender As Object, e As EventArgs) Handles mVerfahren8.Click
        If objVerfahren.Read(mVerfahren8.Text) = 0 Then
            VerfahrensdatenSetzen()
        Else
            MsgBox("Verfahrensdaten nicht gefunden", MsgBoxStyle.Information, "Verfahren öffnen")
        End If

    End Sub

    Private Sub MVerfahren9_Click(sender As Object, e As EventArgs) Handles mVerfahren9.Click
        If objVerfahren.Read(mVerfahren9.Text) = 0 Then
            VerfahrensdatenSetzen()
        Else
            MsgBox("Verfahrensdaten nicht gefunden", MsgBoxStyle.Information, "Verfahren öffnen")
        End If
    End Sub

    ''' <summary>
    ''' Passes the primary and secondary point files and the route file to FrmNetzdefinition and
    ''' opens it non-modally in mode "Liniv PS". The fields are assigned before Show, so they are in
    ''' place when the form appears.
    ''' </summary>
    Private Sub Netzdefinition_Click(sender As Object, e As EventArgs) Handles TsmiNetzdefinition.Click, TsNetzdefinition.Click
        ' Netzdefinition

        FrmNetzdefinition.dateiP = API.objVerfahren.PunktdateiPrimaer
        FrmNetzdefinition.dateiPN = API.objVerfahren.PunktdateiSekundaer
        FrmNetzdefinition.dateiS = API.objVerfahren.Streckendatei
        FrmNetzdefinition.darstellungsart = "Liniv PS"
        FrmNetzdefinition.Show()

    End Sub

    ''' <summary>
    ''' Opens the same form in mode "Liniv ZEI" with the drawing result file; the input paths set by
    ''' Netzdefinition_Click are not reset here.
    ''' </summary>
    Private Sub Rechennetzbild_Click(sender As Object, e As EventArgs) Handles TsmiRechennetzbild.Click, TsRechennetzbild.Click
        ' Zeichendatei öffnen, bearbeiten, schließen und speichern
        FrmNetzdefinition.dateiZEI = API.objVerfahren.ErgebnisdateiAZP
        FrmNetzdefinition.darstellungsart = "Liniv ZEI"
        FrmNetzdefinition.Show()


    End Sub


    ''' <summary>
    ''' The editor handlers below share one pattern. First the editor program from the options must
    ''' exist, then the target file. The path is handed to the editor as its argument string, and
    ''' the editor runs on its own without being awaited.
    ''' </summary>
    Private Sub Streckendatei_Click(sender As Object, e As EventArgs) Handles TsmiStreckendatei.Click
        ' Streckendatei bearbeiten

        If File.Exists(FrmOptionen.txtEditor.Text) Then
            If File.Exists(API.objVerfahren.Streckendatei) Then
                Process.Start(FrmOptionen.txtEditor.Text, API.objVerfahren.Streckendatei)
            Else
                MsgBox("Datei nicht gefunden", MsgBoxStyle.Information, "Streckendatei bearbeiten")
            End If
        Else
            MsgBox("Editor nicht gefunden", MsgBoxStyle.Information, "Streckendatei bearbeiten")
        End If

    End Sub

    Private Sub PunktdateiPrimär_Click(sender As Object, e As EventArgs) Handles TsmiPunktdateiPrimär.Click
        ' Punktdatei bearbeiten

        If File.Exists(FrmOptionen.txtEditor.Text) Then
            If File.Exists(API.objVerfahren.PunktdateiPrimaer) Then
                Process.Start(FrmOptionen.txtEditor.Text, API.objVerfahren.PunktdateiPrimaer)
            Else
                MsgBox("Datei nicht gefunden", MsgBoxStyle.Information, "Punktdatei (primär) bearbeiten")
            End If
        Else
            MsgBox("Editor nicht gefunden", MsgBoxStyle.Information, "Punktdatei (primär) bearbeiten")
        End If
    End Sub

    Private Sub PunktdateiSekundär_Click(sender As Object, e As EventArgs) Handles TsmiPunktdateiSekundär.Click
        ' Punktdatei bearbeiten

        If File.Exists(FrmOptionen.txtEditor.Text) Then
            If File.Exists(API.objVerfahren.PunktdateiSekundaer) Then
                Process.Start(FrmOptionen.txtEditor.Text, API.objVerfahren.PunktdateiSekundaer)
            Else
                MsgBox("Datei nicht gefunden", MsgBoxStyle.Information, "Punktdatei (sekundär) bearbeiten")
            End If
        Else
            MsgBox("Editor nicht gefunden", MsgBoxStyle.Information, "Punktdatei (sekundär) bearbeiten")
        End If

    End Sub

    Private Sub Punktliste_Click(sender As Object, e As EventArgs) Handles TsmiPunktliste.Click
        ' Punktliste bearbeiten

        If File.Exists(FrmOptionen.txtEditor.Text) Then
            If File.Exists(API.objVerfahren.Punktliste) Then
                Process.Start(FrmOptionen.txtEditor.Text, API.objVerfahren.Punktliste)
            Else
                MsgBox("Datei nicht gefunden", MsgBoxStyle.Information, "Punktliste bearbeiten")
            End If
        Else
            MsgBox("Editor nicht gefunden", MsgBoxStyle.Information, "Punktliste bearbeiten")
        End If

    End Sub

    Private Sub Fehlerdatei_Click(sender As Object, e As EventArgs) Handles TsmiFehlerdatei.Click
        ' Fehlerdatei bearbeiten

        If File.Exists(FrmOptionen.txtEditor.Text) Then
            If File.Exists(API.objVerfahren.Fehlerdatei) Then
                Process.Start(FrmOptionen.txtEditor.Text, API.objVerfahren.Fehlerdatei)
            Else
                MsgBox("Fehlerdatei nicht gefunden", MsgBoxStyle.Information, "Fehlerdatei bearbeiten")
            End If
        Else
            MsgBox("Editor nicht gefunden", MsgBoxStyle.Information, "Fehlerdatei bearbeiten")
        End If

    End Sub

    ''' <summary>
    ''' Opens the key file path configured in the options, not the temporary export that
    ''' AuswertungStarten_Click creates from a database key file.
    ''' </summary>
    Private Sub Schlüsseldatenbank_Click(sender As Object, e As EventArgs) Handles TsmiSchlüsseldatenbank.Click
        ' Schlüsseldatei bearbeiten

        If File.Exists(FrmOptionen.txtEditor.Text) Then
            If File.Exists(FrmOptionen.txtSchluesseldatei.Text) Then
                Process.Start(FrmOptionen.txtEditor.Text, FrmOptionen.txtSchluesseldatei.Text)
            Else
                MsgBox("Schlüsseldatei nicht gefunden", MsgBoxStyle.Information, "Schlüsseldatei bearbeiten")
            End If
        Else
            MsgBox("Editor nicht gefunden", MsgBoxStyle.Information, "Schlüsseldatei bearbeiten")
        End If
    End Sub

    ''' <summary>
    ''' Bound to both the menu item and a toolbar button.
    ''' </summary>
    Private Sub Auswerteprotokoll_Click(sender As Object, e As EventArgs) Handles TsmiAuswerteprotokoll.Click, TsErgebnisprotokoll.Click
        ' Ergebnisprotokoll bearbeiten

        If File.Exists(FrmOptionen.txtEditor.Text) Then
            If File.Exists(API.objVerfahren.Ergebnisprotokoll) Then
                Process.Start(FrmOptionen.txtEditor.Text, API.objVerfahren.Ergebnisprotokoll)
            Else
                MsgBox("Ergebnisprotokoll nicht gefunden", MsgBoxStyle.Information, "Ergebnisprotokoll bearbeiten")
            End If
        Else
            MsgBox("Editor nicht gefunden", MsgBoxStyle.Information, "Ergebnisprotokoll bearbeiten")
        End If

    End Sub

    Private Sub Übernahmedatei_Click(sender As Object, e As EventArgs) Handles TsmiÜbernahmedatei.Click
        ' Übernahmedatei bearbeiten (ASP-Datei)

        If File.Exists(FrmOptionen.txtEditor.Text) Then
            If File.Exists(API.objVerfahren.ErgebnisdateiUebernahme) Then
                Process.Start(FrmOptionen.txtEditor.Text, API.objVerfahren.ErgebnisdateiUebernahme)
            Else
                MsgBox("Übernahmedatei nicht gefunden", MsgBoxStyle.Information, "Übernahmedatei bearbeiten")
            End If
        Else
            MsgBox("Editor nicht gefunden", MsgBoxStyle.Information, "Übernahmedatei bearbeiten")
        End If
    End Sub

    Private Sub Zeichendatei_Click(sender As Object, e As EventArgs) Handles TsmiZeichendatei.Click
        ' Zeichendatei bearbeiten (AZP-Datei)

        If File.Exists(FrmOptionen.txtEditor.Text) Then
            If File.Exists(API.objVerfahren.ErgebnisdateiAZP) Then
                Process.Start(FrmOptionen.txtEditor.Text, API.objVerfahren.ErgebnisdateiAZP)
            Else
                MsgBox("Zeichendatei nicht gefunden", MsgBoxStyle.Information, "Zeichendatei bearbeiten")
            End If
        Else
            MsgBox("Editor nicht gefunden", MsgBoxStyle.Information, "Zeichendatei bearbeiten")
        End If
    End Sub

    Private Sub PunktdateiAlteHöhen_Click(sender As Object, e As EventArgs) Handles TsmiPunktdateiAlteHöhen.Click
        ' Punktdatei (alte Höhen) bearbeiten

        If File.Exists(FrmOptionen.txtEditor.Text) Then
            If File.Exists(API.objVerfahren.ErgebnisdateiAlt) Then
                Process.Start(FrmOptionen.txtEditor.Text, API.objVerfahren.ErgebnisdateiAlt)
            Else
                MsgBox("Punktdatei (alte Höhen) nicht gefunden", MsgBoxStyle.Information, "Punktdatei (alte Höhen) bearbeiten")
            End If
        Else
            MsgBox("Editor nicht gefunden", MsgBoxStyle.Information, "Punktdatei (alte Höhen) bearbeiten")
        End If

    End Sub

    Private Sub PunktdateiNeueHöhen_Click(sender As Object, e As EventArgs) Handles TsmiPunktdateiNeueHöhen.Click
        ' Punktdatei (neue Höhen) bearbeiten

        If File.Exists(FrmOptionen.txtEditor.Text) Then
            If File.Exists(API.objVerfahren.ErgebnisdateiNeu) Then
                Process.Start(FrmOptionen.txtEditor.Text, API.objVerfahren.ErgebnisdateiNeu)
            Else
                MsgBox("Punktdatei (neue Höhen) nicht gefunden", MsgBoxStyle.Information, "Punktdatei (neue Höhen) bearbeiten")
            End If
        Else
            MsgBox("Editor nicht gefunden", MsgBoxStyle.Information, "Punktdatei (neue Höhen) bearbeiten")
        End If

    End Sub

    ''' <summary>
    ''' Builds the about text line by line, with CR LF between the lines.
    ''' </summary>
    Private Sub Info_Click(sender As Object, e As EventArgs) Handles TsmiInfo.Click

        Dim text As String = ""

        text = text & "LINIV"
        text = text & vbCrLf & "Liniennivellementauswertung"
        text = text & vbCrLf & "Version 9.1 / 10.10.2019"
        text = text & vbCrLf & vbCrLf & Chr(169) & " Musterbehörde Beispielstadt"

        MsgBox(text, MsgBoxStyle.Information, "Info")

    End Sub
#End Region


#Region "Schaltflächen"

    ''' <summary>
    ''' Starts the configured editor with an empty argument string, so it opens without a file.
    ''' </summary>
    Private Sub Editor_Click(sender As Object, e As EventArgs) Handles TsmiEditor.Click

        If File.Exists(FrmOptionen.txtEditor.Text) Then
            Process.Start(FrmOptionen.txtEditor.Text, "")
        Else
            MsgBox("Editor nicht gefunden", MsgBoxStyle.Information, "Streckendatei bearbeiten")
        End If

    End Sub

    ''' <summary>
    ''' Merges routes from another route file into the current one and rewrites the current file in
    ''' place. Both files are read, and the result written, with code page 1250. The current file's
    ''' first two lines are headers kept as they are. After them, records (lines beginning with "8")
    ''' are collected up to the -99 marker and split at the -88 marker into two parts. Each import
    ''' record is appended to the matching part unless its point pair already exists. The output is:
    ''' headers, first part, -88, second part, -99.
    ''' </summary>
    Private Sub StreckendatenImportieren_Click(sender As Object, e As EventArgs) Handles TsmiStreckendatenImportieren.Click
        ' Streckendatei ergänzen durch Übernahme aus einer anderen Streckendatei

        ' Daten im AUsgangszustand Utf8 kodiert. Ein Einlesen kann auch in Utf 8 erfolgen
        Dim ansi As System.Text.Encoding = System.Text.Encoding.GetEncoding(1250)

        If File.Exists(objVerfahren.Streckendatei) Then
            ' Streckendateiimportformular als Dialog anzeigen und Daten übernehmen
            ' Einlesen aus Formular ist innerhalb des Formulars möglich
            FrmStreckenimport.rtn = -1
            FrmStreckenimport.ShowDialog()
            If FrmStreckenimport.rtn <> -1 Then


                Dim lines As String()
                Dim linesNew As String()
                Dim von, nach As String

                ' If the file chosen in the dialog no longer exists, nothing is written.
                If File.Exists(FrmStreckenimport.datei) Then

                    ' Zu bearbeitende Streckendatei zeilenweise einlesen
                    lines = File.ReadAllLines(objVerfahren.Streckendatei, ansi)

                    ' Einzulesende Datei (FrmStreckenimport.datei) zeilenweise einlesen
                    linesNew = File.ReadAllLines(FrmStreckenimport.datei, ansi)

                    ' Both lists grow during both loops, and together they are the pool that each
                    ' import record is checked against for duplicates.
                    Dim LstAbgaenge As New List(Of String)    ' Abgänge
                    Dim LstZugaenge As New List(Of String)    ' Zugänge
                    Dim LstStreckendatei As New List(Of String)

                    ' Liste der VERFAHRENSABGÄNGE initialisieren
                    Dim isVerfahrensZugangEintrag As Boolean = False   ' Flag, solange -88 nicht erreicht
                    Dim isDoppelt As Boolean = False

                    ' Schleife über alle Kennzeichen in Abgangsübernahme
                    For intI As Integer = 2 To lines.Count - 1
                        ' The -99 marker sits at 0-based columns 52 to 54 and ends the data. Lines
                        ' after it are dropped, because the file is rewritten only from the lists.
                        If lines(intI).Substring(52, 3) = "-99" Then
                            Exit For
                        End If
                        ' From the -88 line on, records go into LstZugaenge, which is written after
                        ' the -88 line of the merged file.
                        If lines(intI).Substring(52, 3) = "-88" Then
                            isVerfahrensZugangEintrag = True
                        End If
                        ' Only lines starting with "8" are records; the marker lines this method
                        ' writes start with blanks, so they are never collected as records.
                        If lines(intI).Substring(0, 1) = "8" Then
                            If isVerfahrensZugangEintrag Then
                                LstZugaenge.Add(lines(intI))
                            Else
                                LstAbgaenge.Add(lines(intI))
                            End If
                        End If
                    Next intI

                    ' Liste der VERFAHRENSZUGÄNGE überprüfen (doppelte Abgänge bzw. Zugänge aussondern)
                    ' Zugänge initialisieren
                    isVerfahrensZugangEintrag = False   ' Flag, solange -88 nicht erreicht

                    ' Schleife über alle Kennzeichen in Zugänge
                    For intI As Integer = 2 To linesNew.Count - 1
                        ' The import file is scanned the same way, and its own -88 marker decides
                        ' which part each of its records joins.
                        If linesNew(intI).Substring(52, 3) = "-99" Then
                            Exit For
                        End If
                        If linesNew(intI).Substring(52, 3) = "-88" Then
                            isVerfahrensZugangEintrag = True
                        End If
                        If linesNew(intI).Substring(0, 1) = "8" Then
                            isDoppelt = False
                            ' From-point (columns 45 to 54) and to-point (55 to 64) are compared
                            ' with blanks replaced by zeros, so differently padded numbers match;
                            ' "     12345", for example, becomes "0000012345".
                            von = linesNew(intI).Substring(45, 10).Replace(" ", "0")
                            nach = linesNew(intI).Substring(55, 10).Replace(" ", "0")
                            ' Doppelungen suchen
                            For Each satz As String In LstAbgaenge.Concat(LstZugaenge)
                                Dim vonListe As String = satz.Substring(45, 10).Replace(" ", "0")
                                Dim nachListe As String = satz.Substring(55, 10).Replace(" ", "0")
                                ' A record counts as already present when both point numbers
                                ' match, in either order, so A→B and B→A are taken as the same
                                ' route. Records gathered before and after -88 are both compared.
                                If vonListe = von And nachListe = nach Then
                                    isDoppelt = True
                                End If
                                If vonListe = nach And nachListe = von Then
                                    isDoppelt = True
                                End If
                            Next satz
                            If isDoppelt = False Then
                                ' sonst Aufnahme des Satzes
                                If isVerfahrensZugangEintrag Then
                                    If FrmStreckenimport.adm.Length = 0 Then
                                        LstZugaenge.Add(linesNew(intI))
                                    Else
                                        ' A non-empty adm replaces the single character at index
                                        ' 36. Characters 0 to 35 are kept, adm follows, then the
                                        ' 47 characters from index 37 to 83. A one-character adm
                                        ' keeps the length; a two-character one adds one. The
                                        ' import record must be at least 84 characters long here.
                                        LstZugaenge.Add(linesNew(intI).Substring(0, 36) &
                                                FrmStreckenimport.adm &
                                                linesNew(intI).Substring(37, 47))
                                    End If
                                Else
                                    If FrmStreckenimport.adm.Length = 0 Then
                                        LstAbgaenge.Add(linesNew(intI))
                                    Else
                                        LstAbgaenge.Add(linesNew(intI).Substring(0, 36) &
                                                FrmStreckenimport.adm &
                                                linesNew(intI).Substring(37, 47))
                                    End If
                                End If
                            End If

                        End If

                    Next intI

                    ' Neue Streckendatei zusammenstellen (Kopfzeilen, Abgänge, -88, Zugänge, -99)
                    LstStreckendatei.Add(lines(0))      ' nicht mehr in Unicode umwandeln!
                    ' Headers come from the current file only; the import file's first two lines
                    ' are not used.
                    LstStreckendatei.Add(lines(1))
                    For Each satz In LstAbgaenge
                        LstStreckendatei.Add(satz)
                    Next satz
                    ' The marker text starts at index 52, the column where both loops look for it.
                    LstStreckendatei.Add("                                                    " &
                                "-88                            %")
                    For Each satz In LstZugaenge
                        LstStreckendatei.Add(satz)
                    Next satz

                    ' The -99 marker is written every time, even if the original file had none.
                    LstStreckendatei.Add("                                                    " &
                                "-99                            %")

                    ' Datei schreiben
                    File.WriteAllLines(objVerfahren.Streckendatei, LstStreckendatei, ansi)

                Else
                    MsgBox("Importdatei nicht gefunden", MsgBoxStyle.Information, "Streckendatei importieren")

                End If
            End If
        Else
            MsgBox("Streckendatei nicht gefunden", MsgBoxStyle.Information, "Streckendatei importieren")

        End If
    End Sub

    ''' <summary>
    ''' Builds the point list from the route file. For each record before the first one whose
    ''' from-field holds -99, both point numbers are added once, padded with leading zeros, in order
    ''' of first appearance. The list overwrites objVerfahren.Punktliste, written with code page
    ''' 1250. AuswertungStarten_Click also calls this handler directly.
    ''' </summary>
    Private Sub PunktlisteErstellen_Click(sender As Object, e As EventArgs) Handles TsmiPunktlisteErstellen.Click
        ' Punktliste erstellen und ggf. Dateikodierung von Unicode 8 in ANSI (1250) ändern (Muss direkt übertragbar sein)

        Dim ansi As System.Text.Encoding = System.Text.Encoding.GetEncoding(1250)
        Dim lines As String()
        Dim punktnummer As String = ""

        If File.Exists(objVerfahren.Streckendatei) Then

            Dim LstPunktliste As New List(Of String)

            ' Einlesen der Streckendatei
            lines = File.ReadAllLines(objVerfahren.Streckendatei, ansi)

            ' Neue Tabelle anlegen
            For intI As Integer = 2 To lines.Count - 1

                ' nur Streckenzeilen
                If lines(intI).Substring(0, 1) = "8" Then

                    ' punktnummer = "       -77" (Fiktive Höhe) oder "       -88" (3-Kilometer-Punkte) oder "       -99" (Kennzeichen Liste)
                    punktnummer = lines(intI).Substring(45, 10)

                    ' punktnummer = "       -77" (Fiktive Höhe) --- nicht aufnehmen in Punkteliste
                    If punktnummer = "       -77" Then
                        ' A record whose from-field holds -77 or -88 is skipped entirely, so its
                        ' to-point is not listed either.
                        Continue For
                    End If

                    ' punktnummer = "       -88" (3-Kilometer-Punkte) --- nicht aufnehmen in Punkteliste
                    If punktnummer = "       -88" Then
                        Continue For
                    End If

                    ' punktnummer = "       -99" (Optional) (Beendung der Liste der Verfahrensdaten in der Streckendatei)
                    If punktnummer = "       -99" Then
                        ' The -99 test is made on the from-field of a line that starts with "8".
                        ' Marker lines starting with blanks fail the "8" test instead, so without
                        ' such a record the loop runs to the end of the file.
                        Exit For
                    End If

                    punktnummer = punktnummer.Replace(" ", "0")
                    ' IndexOf keeps each number once; records A→B and B→C, for example, give the
                    ' list A, B, C.
                    If LstPunktliste.IndexOf(punktnummer) < 0 Then
                        LstPunktliste.Add(punktnummer)
                    End If

                    ' The to-point is listed without the -77/-88 checks applied to the from-point.
                    punktnummer = lines(intI).Substring(55, 10)
                    punktnummer = punktnummer.Replace(" ", "0")
                    If LstPunktliste.IndexOf(punktnummer) < 0 Then
                        LstPunktliste.Add(punktnummer)
                    End If

                End If
            Next intI


            ' Datei neu schreiben
            File.WriteAllLines(objVerfahren.Punktliste, LstPunktliste, ansi)
        Else
            MsgBox("Streckendatei nicht gefunden", MsgBoxStyle.Information, "Punktliste erstellen")
        End If
    End Sub

    ''' <summary>
    ''' Runs the evaluation for the current project, in this order. It captures the key file's time,
    ''' prepares the key data and saves the project file with it, then converts the input files.
    ''' Then L8GROS runs, the temporary key export is removed and the result is reported. Finally
    ''' the project file is saved again with False as last argument. The handler exits without
    ''' saving if no project file exists, the user declines overwriting, or reading the key database
    ''' fails.
    ''' </summary>
    Private Sub AuswertungStarten_Click(sender As Object, e As EventArgs) Handles TsAuswertung.Click, TsmiAuswertung.Click
        ' Streckendatei auswerten

        Dim fehler As String = ""

        Dim fehlercode As Integer = 0

        If File.Exists(objVerfahren.Verfahrensdatei) Then

            ' Prüfen, ob Ergebnisdateien existieren
            If File.Exists(objVerfahren.Ergebnisprotokoll) Then
                ' Only the protocol file is tested as the sign that results exist; answering No
                ' leaves everything unchanged.
                If MsgBox("Die Ergebnisdatei(en) existieren bereits." & vbCrLf &
                "Sollen diese Dateien überschrieben werden?", MsgBoxStyle.YesNo, "Auswertung") = MsgBoxResult.No Then
                    Exit Sub
                Else
                    ' CInt requires Para20 to convert to an integer; the value 1 offers building a
                    ' new point list before the run.
                    If CInt(objVerfahren.Para20) = 1 Then       ' Anbindung an Nachweis
                        If MsgBox("Sie haben die Anbindung an den Nachweis aktiviert." & vbCrLf &
                                  "Wollen sie eine neue Punktliste zur Erstellung einer Punktdatei (sekundär) erstellen?",
                                  MsgBoxStyle.YesNo, "Auswertung") = MsgBoxResult.Yes Then
                            ' Called as a plain method with this handler's arguments; it rewrites
                            ' objVerfahren.Punktliste before the evaluation starts.
                            PunktlisteErstellen_Click(sender, e)
                            MsgBox("Die Punktliste hat den Namen" & vbCrLf &
                                   objVerfahren.Punktliste,
                                   MsgBoxStyle.Information, "Erstellen einer Punktliste")
                        End If
                    End If
                End If
            End If

            ' The cursor is reset before the early exit after a key database error and before the
            ' closing messages.
            Me.Cursor = Cursors.WaitCursor

            ' Anlegen einer temporären Datei aus Schlüsseldatei
            Dim tmpDatei As String = ""
            Dim accDatei As String = ""
            Dim schlDatZeit As String = ""
            ' The key file's write time is taken before any conversion below, because
            ' DateikodierungZuAnsi rewrites a non-.accdb key file and that would change it. Without
            ' a key file name there is no time; the evaluation then reports the missing key file.
            If FrmOptionen.txtSchluesseldatei.Text.Length > 0 Then
                schlDatZeit = New FileInfo(FrmOptionen.txtSchluesseldatei.Text).LastWriteTime.ToString
            End If

            ' ## Einlesen des Dateinamens der Schlüsseldatei übernommen aus der ini-Datei (neue Datenbank)
            '  Einlesen der Schlüsseldatenbank (accDatei -> tmpDatei)
            ' wenn accdb-Datei: erzeugt eine Datei (db2tmp.txt im Dokumente-Ordner), die
            ' Schlüssel für LINIV enthält und Kodierung von Utf-8 in Latin/ANSI-Kodierung umwandeln.
            ' Auf die Schlüsseldatei wird in der tmpDatei zugegriffen.
            If Path.GetExtension(FrmOptionen.txtSchluesseldatei.Text).ToLower = ".accdb" Then

                accDatei = FrmOptionen.txtSchluesseldatei.Text
                ' The database export is written to db2tmp.txt in the user's Documents folder.
                tmpDatei = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\db2tmp.txt"
                SchluesseldatenbankLesen(fehler, accDatei, tmpDatei)
                ' A non-empty message ends the run before anything is saved, with the cursor
                ' restored first.
                If fehler.Length > 0 Then
                    Me.Cursor = Cursors.Default
                    MsgBox(fehler, MsgBoxStyle.Information, "Auswertung")
                    Exit Sub
                End If
                ' The export is converted only when the byte test in IsUTF8Encoded finds a match.
                If File.Exists(tmpDatei) AndAlso IsUTF8Encoded(tmpDatei) Then DateikodierungZuAnsi(tmpDatei)

                ' Schlüsseldatei ist die temporäre Datei
                FrmOptionen.txtSchluesseldatei.Text = tmpDatei

                ' ## Speichern des Abhängigkeiten der verwendeten Dateien und die Parameter.
                ' Hier Schlüsseldatei accdb mit ini-Schlüssel verknüpfen
                objVerfahren.Save(objVerfahren.Verfahrensdatei, accDatei, schlDatZeit, True)

                ' Schlüsseldatei wieder zurücksetzen auf accdb
                FrmOptionen.txtSchluesseldatei.Text = accDatei

            Else
                ' Any other key file is converted in place when the byte test matches; with an
                ' empty options field accDatei is empty and no file is converted.
                accDatei = FrmOptionen.txtSchluesseldatei.Text
                If File.Exists(accDatei) AndAlso IsUTF8Encoded(accDatei) Then DateikodierungZuAnsi(accDatei)
                objVerfahren.Save(objVerfahren.Verfahrensdatei, accDatei, schlDatZeit, True)

            End If

            ' Prüfen, ob Dateien ohne BOM, falls nicht: Umwandeln in Ansi-Kodierung
            If File.Exists(txtDateiS.Text) Then
                ' The route file and both point files are taken from the text boxes that
                ' VerfahrensdatenSetzen filled; each is rewritten in place only if the byte test
                ' matches.
                If IsUTF8Encoded(txtDateiS.Text) Then DateikodierungZuAnsi(txtDateiS.Text)
            End If
            If File.Exists(txtDateiP.Text) Then
                If IsUTF8Encoded(txtDateiP.Text) Then DateikodierungZuAnsi(txtDateiP.Text)
            End If
            If File.Exists(txtDateiPN.Text) Then
                If IsUTF8Encoded(txtDateiPN.Text) Then DateikodierungZuAnsi(txtDateiPN.Text)
            End If

            ' Auswertung initialisieren
            ' fehlercode - mit Wert 0 initialisiert, wird von L8GROS() neu gesetzt
            ' meldung - String; Wert ist mit 528 Zeichen initialisiert, werden von L8GROS() überschrieben
            ' ls8Gros - Flag Auswertung, wird hier nicht gesetzt

            ' Übergabe des Anhängers für die Ergebnisdateinamen
            ' Anhänger besteht aus der Verfahrensdatei
            ' zur Erzeugung der Namen der Ergebnisdateien
            ' Die Ergebnisdateinamen werden in den Feldern Fehlerdatei usw. hinterlegt
            ' Die erzeugten Namen werden in das Feld Ausgabeverzeichnis gesetzt
            Dim verfahrenspfad As String
            ' The project file path is padded with 256 blanks so that L8GROS has room to write
            ' into the same string. Its length is passed separately.
            verfahrenspfad = objVerfahren.Verfahrensdatei & Space(256)

            ' meldung is a 528-character buffer (4 × 132) for L8GROS to fill. Its length and the
            ' padded path length are passed along with them; a 40-character project path, for
            ' example, gives a 296-character string.
            Dim meldung As String
            fehlercode = 0
            meldung = Space(528)

            ' Einbinden der Auswertung
            L8GROS(fehlercode, meldung, meldung.Length, verfahrenspfad, verfahrenspfad.Length)

            ' Wenn accdb-Datei: temporäre Datei löschen
            If Path.GetExtension(FrmOptionen.txtSchluesseldatei.Text).ToLower = ".accdb" Then
                File.Delete(tmpDatei)
            End If

            Me.Cursor = Cursors.Default

            ' Code 0 reports success, code 40 offers the gravity interpolation, and any other code
            ' shows the message buffer.
            If fehlercode = 0 Then
                MsgBox("Auswertung erfolgreich beendet.", MsgBoxStyle.Information, "Auswertung")
            Else
                If fehlercode = 40 Then
                    If MsgBox(meldung & vbCrLf &
                        "Wollen sie eine Schwerewertinterpolation durchführen?", MsgBoxStyle.YesNo, "Auswertung") = MsgBoxResult.Yes Then
                        ' The evaluation is not repeated after the interpolation; the user is
                        ' asked to start it again.
                        Schwereinterpolation()
                        ' The completion note appears only if the program exists; otherwise
                        ' Schwereinterpolation has already shown its own message.
                        If File.Exists(FrmOptionen.txtSchwereprogramm.Text) Then
                            MsgBox("Die Schwerewertinterpolation ist abgeschlossen." & vbCrLf &
                                   "Bitte starten sie die Auswertung.", MsgBoxStyle.Information, "Schwerewertinterpolation")
                        End If
                    End If
                Else
                    ' Wegen MsgBox - Begrenzung Zeilenlänge 132
                    ' Ergebnis: Satz (Lev Gr OS) * 4
                    meldung = meldung.Substring(0, 132) & vbCrLf &
                            meldung.Substring(132, 132) & vbCrLf &
                            meldung.Substring(264, 132) & vbCrLf &
                            meldung.Substring(396, 132)

                    ' The four 132-character slices at offsets 0, 132, 264 and 396 cover exactly
                    ' 528 characters, so meldung must still be at least that long after L8GROS.
                    MsgBox(meldung, MsgBoxStyle.Information, "Auswertung")

                End If
            End If
            ' Rücksetzen drucken von Dateien auf False
            ' Übergabe des Anhängers für die Ergebnisdateinamen
            objVerfahren.Save(objVerfahren.Verfahrensdatei, accDatei, schlDatZeit, False)

        Else
            MsgBox("Es ist kein Verfahren gewählt oder die Verfahrensdatei wurde nicht gefunden.", MsgBoxStyle.Information, "Auswertung")

        End If

    End Sub

    ''' <summary>
    ''' Writes the interpolation settings into section "Schwerin" of the project file and launches
    ''' the configured program maximised and waits until it has ended.
    ''' </summary>
    Private Sub Schwereinterpolation()

        Dim jahr As String = ""

        ' Without the program nothing is written to the project file.
        If File.Exists(FrmOptionen.txtSchwereprogramm.Text) Then

            ' The archive year comes from the first two characters of Kennung: a value above 50
            ' gives 19xx, anything else 20xx. "87" gives 1987, "50" gives 2050, and non-digits
            ' give Val 0, so "ab" gives "20ab".
            If Val(objVerfahren.Kennung.Substring(0, 2)) > 50 Then
                jahr = "19" & objVerfahren.Kennung.Substring(0, 2)
            Else
                jahr = "20" & objVerfahren.Kennung.Substring(0, 2)
            End If
            ' All values go into the project file itself, which the started program receives as
            ' its argument.
            API.Ini.Write("Schwerin", "Name PunktDateiIn", objVerfahren.ErgebnisdateiSchwere, objVerfahren.Verfahrensdatei)

            API.Ini.Write("Schwerin", "Name LINIVPunktDatei", objVerfahren.PunktdateiPrimaer, objVerfahren.Verfahrensdatei)

            API.Ini.Write("Schwerin", "ArchivJahr", jahr, objVerfahren.Verfahrensdatei)

            ' Kennung must have at least five characters. Characters 3 and 4 become ArchivAktNr,
            ' and everything from index 5 on becomes Arbeitsname; the character at index 2 is not
            ' written. "87-12Nord", for example, gives 1987, "12" and "Nord".
            API.Ini.Write("Schwerin", "ArchivAktNr", objVerfahren.Kennung.Substring(3, 2), objVerfahren.Verfahrensdatei)
            API.Ini.Write("Schwerin", "Arbeitsname", objVerfahren.Kennung.Substring(5, objVerfahren.Kennung.Length - 5), objVerfahren.Verfahrensdatei)
            API.Ini.Write("Schwerin", "Ablauf", "2", objVerfahren.Verfahrensdatei)

            ' Danach Auswahl der Punkte in der Punktdatei (alte Geoidhöhen)
            Dim prc = New ProcessStartInfo()
            prc.WindowStyle = ProcessWindowStyle.Maximized
            prc.FileName = FrmOptionen.txtSchwereprogramm.Text
            ' The project path is quoted so that spaces in it stay inside one argument, and "/l"
            ' follows the closing quote directly.
            prc.Arguments = ControlChars.Quote & objVerfahren.Verfahrensdatei & ControlChars.Quote & "/l"
            ' The program is awaited, so the completion message in the caller appears only after it
            ' has ended.
            Process.Start(prc).WaitForExit()
        Else
            MsgBox("Schwereinterpolationsprogramm nicht gefunden.", MsgBoxStyle.Information, "Schwerewertinterpolation")

        End If
    End Sub

    ''' <summary>
    ''' Rewrites the file in place. File.ReadAllLines decodes as UTF-8 unless a byte order mark
    ''' indicates otherwise, and the lines are written back with code page 1252, where characters it
    ''' cannot represent are replaced. Line breaks become CR LF, and a final line break is added.
    ''' </summary>
    Private Sub DateikodierungZuAnsi(datei As String)
        ' Datekodierung von Unicode 8 zu ANSI

        Dim ansi As System.Text.Encoding
        Dim lines As String()

        ansi = System.Text.Encoding.GetEncoding(1252)

        lines = File.ReadAllLines(datei)
        File.WriteAllLines(datei, lines, ansi)

    End Sub

#End Region

    ''' <summary>
    ''' Opens the address from API.Versionen.Webseite with the system's default handler.
    ''' </summary>
    Private Sub LINIVImWebToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LINIVImWebToolStripMenuItem.Click
        Process.Start(API.Versionen.Webseite)
    End Sub

    ''' <summary>
    ''' Manual update check from the menu; unlike the check on startup, it does not depend on the
    ''' update option.
    ''' </summary>
    Private Sub AufNeueVersionPrüfenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AufNeueVersionPrüfenToolStripMenuItem.Click
        API.Versionen.AufNeueVersionPrüfenMenu()
    End Sub

End Class
