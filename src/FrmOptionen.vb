' Options dialog backed by the "Optionen" section of the ini store. ReadOptionen copies the stored
' folder, key file, gravity program, editor and update-check flag into the controls. SaveOptionen
' writes them back and then re-saves the loaded Verfahren. The browse buttons only fill text
' boxes. Nothing is stored until OK, and Escape closes without saving.
Imports System.IO
Public Class FrmOptionen

  Public Sub ReadOptionen()
    With txtSchluesseldatei
      .Text = Ini.Read("Optionen", "Schlüsseldatei", "", "")
    End With

    With txtVerfahren
      .Text = Ini.Read("Optionen", "Verfahrensverzeichnis", "", "")
    End With

    With txtSchwereprogramm
      .Text = Ini.Read("Optionen", "Schwereprogramm", "", "")
    End With

    With txtEditor
      ' If the key is missing, the editor falls back to the Notepad path.
      .Text = Ini.Read("Optionen", "Editor", "c:\windows\Notepad.exe", "")
    End With

    With ChkUpdateprüfung
      ' The default and the saved value both come from Boolean.ToString ("True"/"False"), so CBool
      ' can parse them back.
      .Checked = CBool(Ini.Read("Optionen", "Versionsprüfung", True.ToString, ""))
    End With
  End Sub

  Public Sub SaveOptionen()
    With txtVerfahren
      Ini.Write("Optionen", "Verfahrensverzeichnis", .Text, "")
    End With
    With txtSchluesseldatei
      Ini.Write("Optionen", "Schlüsseldatei", .Text, "")
    End With
    With txtSchwereprogramm
      Ini.Write("Optionen", "Schwereprogramm", .Text, "")
    End With
    With txtEditor
      Ini.Write("Optionen", "Editor", .Text, "")
    End With
    With ChkUpdateprüfung
      Ini.Write("Optionen", "Versionsprüfung", .Checked.ToString, "")
    End With

    ' Verfahren neu schreiben, wenn etwas geladen ist
    If (objVerfahren.Verfahrensdatei.Length > 0) Then
      ' Passes the current file name back, so the Verfahren is rewritten in place rather than to a
      ' new file.
      objVerfahren.Save(objVerfahren.Verfahrensdatei, "", "", False)
    End If
  End Sub

  Private Sub CmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
    ' Saving happens before Close, so the control values are still read while the form is open.
    SaveOptionen()
    Me.Close()
  End Sub

  Private Sub CmdBrowseVerfahren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseVerfahren.Click
    DiaFolder.Description = "Bitte wählen Sie den Ordner, in dessen Unterordner Sie " &
                            "üblicherweise Ihre Verfahren speichern." & vbNewLine &
                            "In Öffnen-Dialogen wird dieser Pfad vorgeschlagen."
    ' MyComputer as root lets the user reach any drive; SelectedPath only sets the suggested start
    ' folder.
    DiaFolder.RootFolder = System.Environment.SpecialFolder.MyComputer
    DiaFolder.SelectedPath = "h:\Abt7\Dez71\4_Raumbezug\Hoehe\"
    DiaFolder.ShowNewFolderButton = False
    ' On Cancel the text box keeps its old value.
    If DiaFolder.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
      txtVerfahren.Text = DiaFolder.SelectedPath
    End If
  End Sub

  Private Sub CmdBrowseSchluesseldatei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
  Handles cmdBrowseSchluesseldatei.Click
    DiaOpen.Title = "Schlüsseldatei auswählen"
    ' Starts in the Verfahren folder only if that folder exists; otherwise the dialog picks its
    ' own start folder.
    If Directory.Exists(txtVerfahren.Text) Then
      DiaOpen.InitialDirectory = txtVerfahren.Text
    End If
    DiaOpen.FileName = "*.*"
    ' RestoreDirectory puts the process's current directory back after the dialog closes.
    DiaOpen.RestoreDirectory = True
    If DiaOpen.ShowDialog() = DialogResult.OK Then
      ' A typed name that does not exist on disk is ignored.
      If File.Exists(DiaOpen.FileName) Then
        txtSchluesseldatei.Text = DiaOpen.FileName
      End If
    End If
  End Sub

  Private Sub CmdBrowseSchwereprogramm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
  Handles cmdBrowseSchwereprogramm.Click
    DiaOpen.Title = "Schwereinterpolationsprogramm auswählen"
    DiaOpen.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
    ' The "*.exe" pattern in the name box narrows the listing to executables.
    DiaOpen.FileName = "*.exe"
    DiaOpen.RestoreDirectory = True
    If DiaOpen.ShowDialog() = DialogResult.OK Then
      If File.Exists(DiaOpen.FileName) Then
        txtSchwereprogramm.Text = DiaOpen.FileName
      End If
    End If
  End Sub

  Private Sub CmdBrowseEditor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
  Handles cmdBrowseEditor.Click
    DiaOpen.Title = "Editor auswählen"
    DiaOpen.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
    DiaOpen.FileName = "*.exe"
    DiaOpen.RestoreDirectory = True
    If DiaOpen.ShowDialog() = DialogResult.OK Then
      If File.Exists(DiaOpen.FileName) Then
        txtEditor.Text = DiaOpen.FileName
      End If
    End If
  End Sub

  Private Sub FrmOptionen_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    ' Closing here skips SaveOptionen, so edits are discarded.
    If e.KeyCode = Keys.Escape Then
      ' die Eingabe auffangen und nur die Optionen verlassen
      Me.Close()
    End If
  End Sub

End Class
