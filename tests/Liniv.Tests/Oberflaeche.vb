Imports System.Reflection
Imports System.Threading

''' <summary>
''' Führt die Schritte der Tests auf einem eigenen UI-Thread aus (unter Mono gehören Fenster zu
''' ihrem Thread, und My.Forms gilt je Thread) und beantwortet modale Fenster: jede Meldung kommt
''' in Meldungen ("Titel: Text"), jedes modale Fenster wird mit der nächsten Antwort geschlossen,
''' ohne Antwort mit Abbrechen. So bleibt kein modales Fenster offen.
''' </summary>
Public Module Oberflaeche

    ''' <summary>
    ''' Each message is entered as "title: text" in the order the boxes appear. Tests clear the list
    ''' themselves between steps.
    ''' </summary>
    Public ReadOnly Meldungen As New List(Of String)
    ''' <summary>
    ''' Answers are used in the order modal windows appear.
    ''' </summary>
    Public ReadOnly Antworten As New Queue(Of Action(Of Form))
    Private uiThread As Thread
    Private ui As Control
    ''' <summary>
    ''' Forms already answered, so the timer does not answer them twice. A form is removed once
    ''' hidden, so a reused form is answered again.
    ''' </summary>
    Private ReadOnly beantwortet As New HashSet(Of Form)
    ''' <summary>
    ''' An exception from an answer is kept here and rethrown by the next Ausfuehren.
    ''' </summary>
    Private fehler As Exception

    Public Sub Ausfuehren(ByVal aktion As Action)
        ' The thread is created on first use and recreated after it has ended, for example after
        ' Application.Exit.
        If uiThread Is Nothing OrElse Not uiThread.IsAlive Then
            Dim bereit As New ManualResetEvent(False)
            uiThread = New Thread(Sub()
                                      ' A hidden control whose handle makes BeginInvoke run work
                                      ' on this thread.
                                      ui = New Control
                                      ui.CreateControl()
                                      ' The timer lives on the UI thread, so it keeps ticking
                                      ' inside modal loops and finds dialogs every 20 ms.
                                      Dim timer As New System.Windows.Forms.Timer With {.Interval = 20}
                                      AddHandler timer.Tick, AddressOf Pruefen
                                      timer.Start()
                                      ' Signalled only once the handle exists, so the BeginInvoke
                                      ' below cannot fail for lack of a handle.
                                      bereit.Set()
                                      Application.Run()
                                  End Sub)
            ' Windows Forms dialogs need a single-threaded apartment.
            uiThread.SetApartmentState(ApartmentState.STA)
            ' A background thread does not keep the test process alive.
            uiThread.IsBackground = True
            uiThread.Start()
            bereit.WaitOne()
        End If
        Dim schritt As IAsyncResult = ui.BeginInvoke(aktion)
        ' After 30 seconds the step counts as hung, and the titles of all open windows are
        ' reported.
        If Not schritt.AsyncWaitHandle.WaitOne(30000) Then
            Throw New TimeoutException("Schritt hängt; offen: " & String.Join(", ", Application.OpenForms.Cast(Of Form).Select(Function(f) f.Text)))
        End If
        ' EndInvoke rethrows any exception that aktion raised.
        ui.EndInvoke(schritt)
        If fehler IsNot Nothing Then
            Dim ex As Exception = fehler
            fehler = Nothing
            Throw New InvalidOperationException("Antwort fehlgeschlagen", ex)
        End If
    End Sub

    ''' <summary>
    ''' Wartet, bis der UI-Thread nach Application.Exit endet.
    ''' </summary>
    Public Function Beendet() As Boolean
        ' Returns False if the thread is still running after 5 seconds.
        Return uiThread.Join(5000)
    End Function

    Private Sub Pruefen(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            ' Skips forms that are not modal, are hidden, or have already been answered.
            If Not f.Modal OrElse Not f.Visible OrElse beantwortet.Contains(f) Then Continue For
            beantwortet.Add(f)
            AddHandler f.VisibleChanged, Sub() If Not f.Visible Then beantwortet.Remove(f)
            ' Text is recorded only for forms whose type has the private field msgbox_text. Other
            ' modal forms are answered without a message entry.
            Dim text As FieldInfo = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If text IsNot Nothing Then Meldungen.Add(f.Text & ": " & CStr(text.GetValue(f)))
            ' With an empty queue the window is closed with Cancel, so no modal loop can block a
            ' step.
            Dim schritt As Action(Of Form) = If(Antworten.Count > 0, Antworten.Dequeue, Antwort(DialogResult.Cancel))
            ' Mit eigenem Timer nach diesem Tick ausführen, damit Fenster, die die Antwort öffnet, wieder geprüft werden
            Dim einmal As New System.Windows.Forms.Timer With {.Interval = 1}
            AddHandler einmal.Tick, Sub()
                                        einmal.Dispose()
                                        Try
                                            schritt(f)
                                        Catch ex As Exception
                                            fehler = ex
                                            ' If an answer fails, the form is still closed with
                                            ' Cancel so the step ends instead of hanging.
                                            f.DialogResult = DialogResult.Cancel
                                        End Try
                                    End Sub
            einmal.Start()
        Next
    End Sub

    Public Function Antwort(ByVal ergebnis As DialogResult) As Action(Of Form)
        ' Setting DialogResult on a modal form closes it with that result.
        Return Sub(f) f.DialogResult = ergebnis
    End Function

    ''' <summary>
    ''' Wählt im Öffnen-Dialog die Datei pfad.
    ''' </summary>
    Public Function Datei(ByVal pfad As String) As Action(Of Form)
        Return Sub(f)
                   Dim alle As New List(Of Control)
                   ' Breadth-first walk over all nested controls of the dialog.
                   Dim offen As New Queue(Of Control)(f.Controls.Cast(Of Control))
                   While offen.Count > 0
                       Dim c As Control = offen.Dequeue
                       alle.Add(c)
                       For Each k As Control In c.Controls
                           offen.Enqueue(k)
                       Next
                   End While
                   ' The path goes into the first editable combo box, then the button captioned
                   ' "Open" is clicked. This depends on the dialog's English caption.
                   alle.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = pfad
                   alle.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
               End Sub
    End Function

    Public Sub Beantworten(ParamArray antwort As Action(Of Form)())
        For Each a In antwort
            Antworten.Enqueue(a)
        Next
    End Sub

End Module
