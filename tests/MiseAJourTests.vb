' Update check. The editor's site is out of reach, so web requests go through a proxy:
' a listener on 127.0.0.1 that answers every request with the version file in "fichier". (A TcpListener:
' Mono's HttpListener matches a proxied request's host against its prefixes, so it cannot take these
' on 127.0.0.1 alone.)
Public Class MiseAJourTests

    ''' <summary>
    ''' Read by the listener at each request, so a test can change the reply between two checks.
    ''' </summary>
    Private fichier As String
    ''' <summary>
    ''' The program's version cut to five characters, used to build a version file that offers
    ''' nothing newer.
    ''' </summary>
    Private ReadOnly versionProgramme As String = Application.ProductVersion.Substring(0, 5)

    Private Sub AvecSite(test As Action(Of Net.Sockets.TcpListener))
        ' Port 0 lets the system pick a free port, read back to point the proxy at it.
        Dim ecoute As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        ecoute.Start()
        ' The default proxy is process-wide, so it is saved here and put back in Finally.
        Dim proxy = Net.WebRequest.DefaultWebProxy
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", CType(ecoute.LocalEndpoint, Net.IPEndPoint).Port)
        Task.Run(Sub()
                     Try
                         Do
                             ' One connection at a time: Using closes it after the reply, in line
                             ' with Connection: close.
                             Using client = ecoute.AcceptTcpClient(), flux = client.GetStream(), lecteur As New IO.StreamReader(flux)
                                 ' Skips the request headers up to the blank line; at end of
                                 ' stream ReadLine returns Nothing, which VB compares equal to "",
                                 ' so the loop stops there too.
                                 Do While lecteur.ReadLine() <> ""
                                 Loop
                                 Dim corps = Text.Encoding.UTF8.GetBytes(fichier)
                                 ' Content-Length is the byte count of the UTF-8 body, not its
                                 ' character count.
                                 Dim entete = Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Length: " & corps.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                                 flux.Write(entete, 0, entete.Length)
                                 flux.Write(corps, 0, corps.Length)
                             End Using
                         Loop
                     Catch ex As Exception
                         ' listener stopped
                     End Try
                 End Sub)
        Try
            test(ecoute)
        Finally
            ecoute.Stop()
            Net.WebRequest.DefaultWebProxy = proxy
        End Try
    End Sub

    <Fact>
    Public Sub LeFichierDeVersionDuSiteDitSIlYAUneNouvelleVersion()
        AvecSite(Sub(ecoute)
                     Dim principale As New frmSpinning()
                     ' The fourth line is skipped; the changelog runs from the fifth, each line
                     ' trimmed (the space after "Synonymes" goes) and ended by CRLF.
                     fichier = "9.9.9" & vbCrLf & "01/04/2013" & vbCrLf & "http://exemple.test/briveLia.exe" & vbCrLf & "(sautée)" & vbCrLf & "- Export CSV" & vbCrLf & "- Synonymes "
                     Dim v = principale.GetNewVersion()
                     Assert.True(v.Nouvelle)
                     Assert.Equal({"9.9.9", "01/04/2013", "http://exemple.test/briveLia.exe", "- Export CSV" & vbCrLf & "- Synonymes" & vbCrLf},
                                  {v.Numéro, v.DateVersion, v.URLVersion, v.ChangeLog})

                     fichier = versionProgramme & vbCrLf & "01/04/2013" & vbCrLf & "http://exemple.test/briveLia.exe" & vbCrLf & vbCrLf & "- Export CSV"
                     ' The program's own version is not reported as new.
                     Assert.False(principale.GetNewVersion().Nouvelle)

                     ' With the listener stopped the request fails; GetNewVersion then reports
                     ' nothing new and gives the program's own number.
                     ecoute.Stop()
                     v = principale.GetNewVersion()
                     Assert.False(v.Nouvelle)
                     Assert.Equal(versionProgramme, v.Numéro)
                     principale.Dispose()
                 End Sub)
    End Sub

    <Fact>
    Public Sub RechercherLesMisesAJourOuvreLaFenetreDeMiseAJourOuDitQueLaVersionEstAJour()
        ' The user's AutoCheck value, put back at the end of the test.
        Dim autoCheck = GetSetting("briveLia", "Updates", "AutoCheck", "1")
        SaveSetting("briveLia", "Updates", "AutoCheck", "1")
        AvecSite(Sub(ecoute)
                     Dim principale As New frmSpinning()
                     fichier = "9.9.9" & vbCrLf & "01/04/2013" & vbCrLf & "http://exemple.test/briveLia.exe" & vbCrLf & vbCrLf & "- Export CSV"
                     Dim texte = "", sauves As New List(Of String)
                     Dim titres = Modaux(Sub() principale.RechercherLesMisesÀJourToolStripMenuItem.PerformClick(),
                                         Function(f)
                                             Dim maj = TryCast(f, frmMiseAJour)
                                             If maj IsNot Nothing Then
                                                 texte = maj.txtMAJ.Text
                                                 ' Toggling chkRappel saves AutoCheck at once:
                                                 ' unchecked writes "0", checked writes "1".
                                                 maj.chkRappel.Checked = False
                                                 sauves.Add(GetSetting("briveLia", "Updates", "AutoCheck", "?"))
                                                 maj.chkRappel.Checked = True
                                                 sauves.Add(GetSetting("briveLia", "Updates", "AutoCheck", "?"))
                                             End If
                                             Return DialogResult.OK
                                         End Function)
                     Assert.Equal({"Nouvelle version disponible !"}, titres)
                     Assert.Contains("La version 9.9.9 (mise en ligne le 01/04/2013)", texte)
                     Assert.Contains("http://exemple.test/briveLia.exe", texte)
                     Assert.Contains("- Export CSV", texte)
                     Assert.Equal({"0", "1"}, sauves)
                     ' the same check at start, while AutoCheck is "1"
                     Global.BriveLia.My.MySettings.Default.EcranDémarrage = False
                     ' A new main window, shown while AutoCheck is "1", runs the check on its own.
                     Dim demarrage As New frmSpinning()
                     Assert.Equal({"Nouvelle version disponible !"}, Modaux(Sub() demarrage.Show()))
                     demarrage.Close()

                     fichier = versionProgramme & vbCrLf & "01/04/2013" & vbCrLf & "http://exemple.test/briveLia.exe" & vbCrLf & vbCrLf & "- Export CSV"
                     ' When the site offers the same version, a message with this caption is all
                     ' that opens.
                     Assert.Equal({"Rechercher les mises à jour"}, Modaux(Sub() principale.RechercherLesMisesÀJourToolStripMenuItem.PerformClick()))
                     principale.Dispose()
                 End Sub)
        ' Puts back the value read before the test.
        SaveSetting("briveLia", "Updates", "AutoCheck", autoCheck)
    End Sub

End Class
