Imports System.Text

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Jeder Test hat seinen Ordner mit eigener Liniv9.ini (XDG_CONFIG_HOME), ein frisches
''' Verfahren und leere Meldungen; am Ende werden alle Fenster geschlossen.
''' </summary>
Public MustInherit Class TestBasis
    Implements IDisposable

    Protected ReadOnly Ordner As String
    Protected Hauptfenster As FrmMain
    Protected Shared ReadOnly Ansi As Encoding = Encoding.GetEncoding(1250)

    Protected Sub New()
        Ordner = Path.Combine(Path.GetTempPath, "liniv-test-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Ordner)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(Ordner, "config"))
        Meldungen.Clear()
        Antworten.Clear()
        API.objVerfahren = New ClsLinivVerfahren
    End Sub

    Protected ReadOnly Property Einstellungen As String
        Get
            Return Path.Combine(Ordner, "config", "Liniv9.ini")
        End Get
    End Property

    ''' <summary>
    ''' Schreibt Liniv9.ini mit den Zeilen und startet das Hauptfenster.
    ''' </summary>
    Protected Sub Starten(ParamArray ini As String())
        If ini.Length > 0 Then
            Directory.CreateDirectory(Path.GetDirectoryName(Einstellungen))
            File.WriteAllLines(Einstellungen, ini)
        End If
        Ausfuehren(Sub()
                       Hauptfenster = New FrmMain
                       Hauptfenster.Show()
                   End Sub)
        Ausfuehren(Sub() Application.DoEvents())
    End Sub

    ''' <summary>
    ''' Klickt einen Menüpunkt oder eine Schaltfläche des Hauptfensters.
    ''' </summary>
    Protected Sub Klicken(ByVal eintrag As Func(Of FrmMain, ToolStripItem))
        Ausfuehren(Sub() eintrag(Hauptfenster).PerformClick())
    End Sub

    ''' <summary>
    ''' Öffnet eine Streckendatei (*.s) oder Verfahrensdatei (*.ini) über das Verfahren-Menü.
    ''' </summary>
    Protected Sub Oeffnen(ByVal datei As String)
        Beantworten(Oberflaeche.Datei(datei))
        Klicken(Function(h) If(datei.EndsWith(".s"), h.TsmiVerfahrenAuswahlS, h.TsmiVerfahrenAuswahlINI))
    End Sub

    ''' <summary>
    ''' Ein Skript, das seinen Namen und seine Argumente an die Datei aufrufe.txt anhängt.
    ''' </summary>
    Protected Function Programm(ByVal name As String) As String
        Dim datei As String = Path.Combine(Ordner, name)
        File.WriteAllText(datei, "#!/bin/sh" & vbLf & "echo ""$0"" ""$@"" >> """ & Path.Combine(Ordner, "aufrufe.txt") & """" & vbLf)
        Process.Start("chmod", "+x """ & datei & """").WaitForExit()
        Return datei
    End Function

    Protected Function Aufrufe() As String
        Dim datei As String = Path.Combine(Ordner, "aufrufe.txt")
        For i As Integer = 1 To 50
            If File.Exists(datei) Then Return File.ReadAllText(datei).Trim
            Threading.Thread.Sleep(100)
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Wählt im Parameterdialog die Zeile, wie ein Klick auf ihre Einstellung.
    ''' </summary>
    Protected Shared Sub ZeileKlicken(ByVal dialog As FrmParameter, ByVal zeile As Integer)
        dialog.grd.CurrentCell = dialog.grd.Item(1, zeile)
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dialog.grd, {New DataGridViewCellEventArgs(1, zeile)})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ausfuehren(Sub()
                       For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                           f.Close()
                       Next
                   End Sub)
        Try
            Directory.Delete(Ordner, True)
        Catch ex As IOException
        End Try
    End Sub

End Class
