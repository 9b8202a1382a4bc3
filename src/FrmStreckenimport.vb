' Collects a route file path and a one-letter measurement code for an import; callers read rtn,
' datei and adm after the form closes.
Option Explicit On
Option Strict On

Public Class FrmStreckenimport

    ''' <summary>
    ''' Stays -1 when the form closes without Start; CmdStart_Click sets it to 0.
    ''' </summary>
    Public rtn As Integer = -1
    Public datei As String = ""
    Public adm As String = ""

    Private Sub CmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        rtn = 0
        datei = txtImportdatei.Text
        adm = cmbArtderMessung.Text
        ' An empty selection also leaves adm empty; for example, "Kx" becomes "K".
        If adm.Length > 0 Then
            ' Sonderfall, wenn der Zusatz bleibt bestehen sein soll. Dann leerer String
            If adm.Substring(0, 1) = "B" Then
                adm = ""
            Else
                ' Ersten Buchstaben extrahieren.
                adm = adm.Substring(0, 1)
            End If
        End If
        Me.Close()
    End Sub

    Private Sub CmdBrowseImportdatei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseImportdatei.Click

        diaOpen.Title = "Hinzuzufügende Streckendatei auswählen"
        ' The start folder is taken from the options form only when that directory exists.
        If IO.Directory.Exists(My.Forms.FrmOptionen.txtVerfahren.Text) = True Then
            diaOpen.InitialDirectory = My.Forms.FrmOptionen.txtVerfahren.Text
        End If
        diaOpen.FileName = "*.s"
        diaOpen.RestoreDirectory = True
        If diaOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If System.IO.File.Exists(diaOpen.FileName) = True Then
                txtImportdatei.Text = diaOpen.FileName
            End If
        End If

    End Sub

End Class
