Imports System.IO
Imports System.Net
Imports System.Reflection

''' <summary>
''' Versionsangaben des Programms und Prüfung auf eine neue Version. Die Versionsdatei
''' (http(s):// oder file://) nennt in ihrer ersten Zeile die neueste Version, z.B. "9.2".
''' </summary>
Public Class ClsVersionen

    Private ReadOnly Property Programmversion As Version
        Get
            Return Assembly.GetExecutingAssembly.GetName.Version
        End Get
    End Property

    Public ReadOnly Property Versionsinfo As String
        Get
            Return "Version " & Programmversion.Major & "." & Programmversion.Minor
        End Get
    End Property

    Public ReadOnly Property IsExecutedInIDE As Boolean
        Get
            Return Debugger.IsAttached
        End Get
    End Property

    Public ReadOnly Property Webseite As String
        Get
            Return Ini.Read("Version", "Webseite", "", "")
        End Get
    End Property

    ''' <summary>
    ''' Liest die neueste Version aus der Quelle ("" = Einstellung Versionsdatei); Nothing, wenn
    ''' keine Quelle gesetzt ist oder sie nicht gelesen werden kann.
    ''' </summary>
    Private Function NeuesteVersion(ByVal quelle As String) As Version
        If quelle.Length = 0 Then quelle = Ini.Read("Version", "Versionsdatei", "", "")
        If quelle.Length = 0 Then Return Nothing
        Try
            Using client As New WebClient
                Dim text As String = client.DownloadString(quelle)
                Return New Version(New StringReader(text).ReadLine.Trim)
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Sub NeueVersionAnbieten(ByVal neu As Version)
        If MsgBox("Die neue Version " & neu.ToString & " von LINIV ist verfügbar." & vbCrLf &
                  "Wollen Sie die Webseite öffnen?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "Neue Version") = MsgBoxResult.Yes AndAlso
           Webseite.Length > 0 Then
            Process.Start(Webseite)
        End If
    End Sub

    ''' <summary>
    ''' Prüfung beim Programmstart: meldet sich nur, wenn eine neuere Version vorliegt.
    ''' </summary>
    Public Sub UpdateCheck(ByVal quelle As String)
        Dim neu As Version = NeuesteVersion(quelle)
        If neu IsNot Nothing AndAlso neu > Programmversion Then NeueVersionAnbieten(neu)
    End Sub

    Public Sub AufNeueVersionPrüfenMenu()
        Dim neu As Version = NeuesteVersion("")
        If neu Is Nothing Then
            MsgBox("Die Prüfung auf eine neue Version war nicht möglich.", MsgBoxStyle.Information, "Neue Version")
        ElseIf neu > Programmversion Then
            NeueVersionAnbieten(neu)
        Else
            MsgBox("Sie verwenden die aktuelle Version (" & Versionsinfo & ").", MsgBoxStyle.Information, "Neue Version")
        End If
    End Sub

End Class
