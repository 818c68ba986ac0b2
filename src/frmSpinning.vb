Imports System.Net

Public Class frmSpinning

    ''' <summary>
    ''' Fields start as empty strings so a returned cVersion never holds Nothing.
    ''' </summary>
    Class cVersion
        Public Numéro As String = ""
        Public DateVersion As String = ""
        Public URLVersion As String = ""
        Public ChangeLog As String = ""
        Public Nouvelle As Boolean = False
    End Class

    ''' <summary>
    ''' Index 0 is the most recently opened file. Add2DerniersFichiers keeps at most 8 entries with
    ''' no duplicates.
    ''' </summary>
    Dim g_DerniersFichiers As New List(Of String)

    Public Sub Add2DerniersFichiers(ByVal sFichier As String)
        ' Ajouter le fichier "sFichier" dans la liste des derniers fichiers d'briveLia.
        ' La liste est géré comme une pile qu'on transforme en liste pour conserver les 8 derniers fichiers seulement

        ' 1) charger la liste dans une pile (du plus ancien au plus récent)
        Dim stackTemp As New Stack(Of String)
        Dim iCpt As Short
        ' Walking from the oldest entry down to index 0 leaves the most recent file on top of the
        ' stack. Any earlier copy of sFichier is dropped so it appears only once.
        For iLigne As Integer = g_DerniersFichiers.Count - 1 To 0 Step -1
            Dim sLine As String = g_DerniersFichiers.Item(iLigne)
            If sLine <> sFichier Then
                stackTemp.Push(sLine)
            End If
        Next
        ' 2) Ajouter le nouveau fichier sur la pile
        stackTemp.Push(sFichier)

        ' 3) Remplacer la liste existante par les fichiers contenus dans la pile
        g_DerniersFichiers.Clear()
        iCpt = 1
        ' Popping restores newest-first order with sFichier at index 0, capped at 8 entries.
        ' Example: list A, B, C plus B gives B, A, C.
        Do While (stackTemp.Count > 0) And (iCpt <= 8)
            g_DerniersFichiers.Add(stackTemp.Pop)
            iCpt += 1
        Loop
    End Sub

    Private Sub _ChargerDerniersFichiers()
        ' 1) vider la liste des derniers fichiers
        g_DerniersFichiers.Clear()

        ' 2) vider les champs de la liste dans le menu Fichier
        Dim f As Short
        For f = 1 To 8
            Me.FichierToolStripMenuItem.DropDownItems("OldFic" & f.ToString).Text = ""
            Me.FichierToolStripMenuItem.DropDownItems("OldFic" & f.ToString).Visible = False
        Next

        ' 3) itérer à travers les clés de la base de registre pour trouver les fichers ouverts récemment que l'on rajoute à la liste du menu
        '    les fichiers sont triés par date décroissante
        For f = 1 To 8
            Dim sLine As String = GetSetting("briveLia", "LastFiles", f.ToString, "")
            ' Empty or blank registry values are skipped, so gaps between slots close up and list
            ' positions no longer match key numbers.
            If sLine.Trim.Length > 0 Then
                g_DerniersFichiers.Add(sLine)
            End If
        Next
    End Sub

    Private Sub _UpdateDerniersFichiers()
        ' Remplir la liste des fichiers ouverts récemment et afficher le separateur si l'on dispose de plus d'un fichier précédement ouvert
        Dim iCpt As Integer
        For iCpt = 1 To 8
            ' Handlers are removed before being added again because this runs on every menu
            ' opening; without it one click would call ClickOldFic once per earlier opening.
            ' Removing a handler that is not attached does nothing.
            RemoveHandler Me.FichierToolStripMenuItem.DropDownItems("OldFic" & iCpt.ToString).Click, AddressOf ClickOldFic
        Next
        If g_DerniersFichiers.Count > 0 Then
            sepOldFic.Visible = True
            ' Requires at most 8 entries: there is no "OldFic9" item, so a ninth lookup returns
            ' Nothing and throws.
            For iCpt = 1 To g_DerniersFichiers.Count
                Me.FichierToolStripMenuItem.DropDownItems("OldFic" & iCpt.ToString).Text = g_DerniersFichiers.Item(iCpt - 1)
                Me.FichierToolStripMenuItem.DropDownItems("OldFic" & iCpt.ToString).Visible = True
                AddHandler Me.FichierToolStripMenuItem.DropDownItems("OldFic" & iCpt.ToString).Click, AddressOf ClickOldFic
            Next
            If g_DerniersFichiers.Count < 8 Then
                For iCpt = g_DerniersFichiers.Count + 1 To 8
                    Me.FichierToolStripMenuItem.DropDownItems("OldFic" & iCpt.ToString).Visible = False
                Next
            End If
        Else
            sepOldFic.Visible = False
            For iCpt = 1 To 8
                Me.FichierToolStripMenuItem.DropDownItems("OldFic" & iCpt.ToString).Visible = False
            Next
        End If
    End Sub

    Private Sub ClickOldFic(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The menu text holds the full path, so it doubles as the file to open.
        OuvrirFichier(DirectCast(sender, ToolStripItem).Text)
    End Sub

    Private Sub _SauvegarderDerniersFichiers()
        ' Sauvegarder les derniers fichiers ouverts
        ' Stockage : clé de base de registre spécifique à briveLia : HKCU.Software.VB and VBA Program Settings.briveLia.LastFiles.[1-8]
        Dim iCpt As Short = 1
        For Each sLine As String In g_DerniersFichiers
            SaveSetting("briveLia", "LastFiles", iCpt.ToString, sLine)
            iCpt += 1
        Next
        ' After the loop iCpt is one past the last written key; keys from there up to 8 are
        ' blanked so the loader skips them. Example: 3 files write keys 1 to 3 and blank keys 4 to
        ' 8.
        If iCpt <= 8 Then
            Dim c As Short
            For c = iCpt To 8
                SaveSetting("briveLia", "LastFiles", c.ToString, "")
            Next
        End If
    End Sub

    Private Sub OuvrirFichier(ByVal sFichier As String)
        ' S'il existe déjà une fenêtre de spin ouverte : l'activer
        ' Sinon ouvrir une nouvelle fenêtre

        Dim bDejaOuvert As Boolean = False
        Try
            For Each frm As Form In Me.MdiChildren
                ' A child that is not a frmSpin throws here; the Catch ends the search with
                ' bDejaOuvert as found so far, and a new window is then opened. Paths match only
                ' as exact strings.
                If DirectCast(frm, frmSpin).sPathProjet = sFichier Then
                    bDejaOuvert = True
                    frm.Activate()
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try

        ' ouvrir une nouvelle fenêtre et passer sFichier en paramètre du constructeur
        If Not bDejaOuvert Then
            Dim frmSpin As New frmSpin(sFichier)
            frmSpin.MdiParent = Me
            frmSpin.Show()
            _TestMDIChildren()
        End If
    End Sub

    Function GetContent(ByVal sURL As String) As String
        ' Récupérer le code HTML à partir de sURL
        Dim sPageContent As String = Nothing
        Dim sr As IO.StreamReader = Nothing

        Try
            Dim wrq As HttpWebRequest = System.Net.WebRequest.Create(sURL)
            ' Répondre d'une manière logique pour ne pas être banni des sites web
            wrq.UserAgent = "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 5.1)"
            wrq.Referer = "http://www.google.com/"
            ' timeout de 20 secondes (20000 millisecondes)
            wrq.Timeout = 20000

            Dim wrsp As WebResponse
            Dim rst As System.IO.Stream

            wrsp = wrq.GetResponse
            rst = wrsp.GetResponseStream

            sr = New IO.StreamReader(rst)
            sPageContent = sr.ReadToEnd()
            sr.Close()
            rst.Close()
            wrsp.Close()
        Catch ex As Exception
            ' Any network or read failure, including the timeout, returns an empty string instead
            ' of throwing.
            Return ""
        End Try

        Return sPageContent

    End Function

    Function GetNewVersion() As cVersion
        ' Vérifie la présence d'une nouvelle version en ligne
        ' Retourne la variable Nouvelle = True + l'URL où effectuer le téléchargement
        ' Retourne une variable Nouvelle = False sinon

        Dim vreturned As New cVersion
        Dim sNewFileContent() As String
        Try
            Dim sNewFile As String = GetContent("http://www.editeur-logiciel.example/wp-content/uploads/2012/02/version.txt")
            ' vbCrLf is passed where Split expects characters, so only its first character, CR, is
            ' used as the separator and every later piece begins with LF; the Trim calls below
            ' strip that LF.
            sNewFileContent = sNewFile.Split(vbCrLf)

            With vreturned
                .Numéro = sNewFileContent(0).Trim
                .DateVersion = sNewFileContent(1).Trim
                .URLVersion = sNewFileContent(2).Trim
                For iCpt As Integer = 4 To sNewFileContent.Count - 1
                    .ChangeLog = .ChangeLog & sNewFileContent(iCpt).Trim & vbCrLf
                Next
                .Nouvelle = (.Numéro <> Application.ProductVersion.Substring(0, 5))
            End With
        Catch ex As Exception
            With vreturned
                ' The fallback mirrors the local version, so Nouvelle stays False and callers
                ' report nothing new.
                .Numéro = Application.ProductVersion.Substring(0, 5)
                .DateVersion = Now.ToShortDateString
                .URLVersion = ""
                .ChangeLog = ""
                .Nouvelle = False
            End With
        End Try
        Return vreturned
    End Function

    Private Sub NouveauProjetDeSpinToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NouveauProjetDeSpinToolStripMenuItem.Click
        ' Créer une nouvelle fenêtre enfant (fenêtre de spinning)
        Dim frmSpin As New frmSpin("")
        frmSpin.MdiParent = Me
        frmSpin.Show()
        _TestMDIChildren()
    End Sub

    Private Sub QuitterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitterToolStripMenuItem.Click
        ' Fermer briveLia
        Me.Close()
    End Sub

    Private Sub ÀProposToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÀProposToolStripMenuItem.Click
        ' Ouvrir la boite de à propos 
        Dim frm As New frmAbout()
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub FermerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FermerToolStripMenuItem.Click
        ' Fermer la fenêtre active (fenêtre de spinning)
        Try
            ' With no active child ActiveMdiChild is Nothing; the resulting exception is
            ' swallowed.
            ActiveMdiChild.Close()
        Catch ex As Exception
            ' nothing to do
        End Try
        _TestMDIChildren()
    End Sub

    Private Sub _TestMDIChildren()
        ' Verifier si une fenetre fille existe, activer/désactiver le menu Fermer
        Me.FermerToolStripMenuItem.Enabled = Me.MdiChildren.Length > 0
        Me.EnregistrerSousToolStripMenuItem.Enabled = Me.MdiChildren.Length > 0
        Me.EnregistrerToolStripMenuItem.Enabled = Me.MdiChildren.Length > 0
        Me.ToutFermerToolStripMenuItem.Enabled = Me.MdiChildren.Length > 0

        Me.CascadeToolStripMenuItem.Enabled = Me.MdiChildren.Length > 0
        Me.MosaïqueToolStripMenuItem.Enabled = Me.MdiChildren.Length > 0
        Me.MosaïqueHorizontaleMenuItem.Enabled = Me.MdiChildren.Length > 0

        ' effacer les fichiers ouverts du menu Fenetre
        For iCpt As Integer = FenêtreToolStripMenuItem.DropDownItems.Count - 1 To 4 Step -1
            Dim Item As System.Windows.Forms.ToolStripItem = FenêtreToolStripMenuItem.DropDownItems(iCpt)
            If TypeOf Item Is System.Windows.Forms.ToolStripMenuItem AndAlso Item.Name.StartsWith("ficouvert") Then
                FenêtreToolStripMenuItem.DropDownItems.Remove(Item)
            End If
        Next

        ' Remplir le menu Fenetre
        '  Ajouter tous les fichiers ouverts sous le menu fenetre
        Dim iFen As Short = 0
        For Each FormEnfant As Form In Me.MdiChildren
            iFen += 1
            Dim mFenEnfant As New System.Windows.Forms.ToolStripMenuItem
            mFenEnfant.Name = "ficouvert" & iFen.ToString
            mFenEnfant.Text = iFen.ToString & " - " & FormEnfant.Text
            ' ClickFen finds the child by this Name; if several children share a Name, the first
            ' in MdiChildren is activated.
            mFenEnfant.Tag = FormEnfant.Name
            AddHandler mFenEnfant.Click, AddressOf ClickFen
            FenêtreToolStripMenuItem.DropDownItems.Add(mFenEnfant)
        Next
        Me.toolStripMenuSepFen.Visible = iFen > 0

    End Sub

    Private Sub ClickFen(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Passer la fenetre sélectionné au premier plan

        For Each FormEnfant As Form In Me.MdiChildren
            If FormEnfant.Name = sender.tag Then
                FormEnfant.Activate()
                Exit For
            End If
        Next
    End Sub

    Private Sub OuvrirUnProjetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OuvrirUnProjetToolStripMenuItem.Click
        ' Ouvrir un projet de spin en lançant l'explorateur de fichiers
        If ofdProjet.ShowDialog = Windows.Forms.DialogResult.OK Then
            OuvrirFichier(ofdProjet.FileName)
        End If
    End Sub

    Private Sub EnregistrerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnregistrerToolStripMenuItem.Click
        ' Enregistrer un projet de spin
        Try
            DirectCast(Me.ActiveMdiChild, frmSpin).Enregistrer()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub EnregistrerSousToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnregistrerSousToolStripMenuItem.Click
        ' Enregistrer sous un projet de spin
        Try
            DirectCast(Me.ActiveMdiChild, frmSpin).EnregistrerSous()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Handles both the Fichier and Fenêtre menus, so opening either one refreshes the enabled
    ''' states, the open-window list and the recent-file items.
    ''' </summary>
    Private Sub FichierToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles FichierToolStripMenuItem.DropDownOpening, FenêtreToolStripMenuItem.DropDownOpening
        ' Activer ou désactiver les options de menu en fonction des fichiers ouverts
        _TestMDIChildren()
        _UpdateDerniersFichiers()
    End Sub

    Private Sub PréférencesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PréférencesToolStripMenuItem.Click
        ' Lancer la boite de Préférences
        Dim frm As New frmPréférences()
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub frmSpinning_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Sauvegarder la liste des derniers fichiers ouverts
        Try
            ' Errors are swallowed so a registry failure cannot stop the window from closing.
            _SauvegarderDerniersFichiers()
        Catch ex As Exception
            ' nothing to do
        End Try

    End Sub

    Private Sub frmSpinning_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Requires ProductVersion to have at least five characters, as do the comparisons in
        ' GetNewVersion.
        Me.Text = "briveLia " & Application.ProductVersion.Substring(0, 5) & " - Outil de spinning"

        ' Charger les derniers fichiers ouverts et les afficher dans le menu fichier
        Try
            ' This only fills g_DerniersFichiers; the menu items are built when the Fichier menu
            ' opens.
            _ChargerDerniersFichiers()
        Catch ex As Exception

        End Try

        ' A missing AutoCheck value defaults to "1", so the check runs unless it has been switched
        ' off.
        If GetSetting("briveLia", "Updates", "AutoCheck", "1") = "1" Then
            Dim VersionOnline As cVersion = GetNewVersion()
            If VersionOnline.Nouvelle Then
                Dim sContenuAfficher As String = "La version " & VersionOnline.Numéro & " (mise en ligne le " & VersionOnline.DateVersion & ") d'briveLia est disponible au téléchargement." & vbCrLf & vbCrLf
                sContenuAfficher &= "Lien de téléchargement : " & VersionOnline.URLVersion & vbCrLf & vbCrLf
                sContenuAfficher &= "Changelog :" & vbCrLf & "===========" & vbCrLf & VersionOnline.ChangeLog & vbCrLf & vbCrLf
                sContenuAfficher &= "Pour réaliser la mise à jour, quittez briveLia puis installez directement la nouvelle version." & vbCrLf & "Cette dernière écrasera proprement la version actuelle de votre logiciel)."
                Dim frm As New frmMiseAJour(sContenuAfficher)
                frm.ShowDialog()
                frm.Dispose()
            End If
        End If

        If My.Settings.EcranDémarrage Then
            Dim frm As New frmPremiereUtilisation()
            frm.ShowDialog()
            frm.Dispose()
        End If

    End Sub

    Private Sub ChangelogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangelogToolStripMenuItem.Click
        ' Afficher l'évolution du logiciel

        Dim frm As New frmPremiereUtilisation()
        frm.Text = "Évolution du logiciel briveLia dans le temps"
        frm.chkNePlusAfficher.Visible = False
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
        LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub MosaïqueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MosaïqueToolStripMenuItem.Click
        LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub MosaïqueHorizontaleMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MosaïqueHorizontaleMenuItem.Click
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub ToutFermerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToutFermerToolStripMenuItem.Click
        Try
            ' MdiChildren returns a new array, so closing children while iterating does not
            ' disturb the loop.
            For Each formfille As Form In Me.MdiChildren
                formfille.Close()
            Next
        Catch ex As Exception
            ' nothing to do
        End Try
    End Sub

    Private Sub RechercherLesMisesÀJourToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RechercherLesMisesÀJourToolStripMenuItem.Click
        ' Vérifie la présence d'une nouvelle version en ligne
        ' Affiche la fenêtre de mise à jour si une nouvelle version existe, un message sinon

        Dim VersionOnline As cVersion = GetNewVersion()
        If VersionOnline.Nouvelle Then
            Dim sContenuAfficher As String = "La version " & VersionOnline.Numéro & " (mise en ligne le " & VersionOnline.DateVersion & ") d'briveLia est disponible au téléchargement." & vbCrLf & vbCrLf
            sContenuAfficher &= "Lien de téléchargement : " & VersionOnline.URLVersion & vbCrLf & vbCrLf
            sContenuAfficher &= "Changelog :" & vbCrLf & "===========" & vbCrLf & VersionOnline.ChangeLog & vbCrLf & vbCrLf
            sContenuAfficher &= "Pour réaliser la mise à jour, quittez briveLia puis installez directement la nouvelle version." & vbCrLf & "Cette dernière écrasera proprement la version actuelle de votre logiciel)."
            Dim frm As New frmMiseAJour(sContenuAfficher)
            frm.ShowDialog()
            frm.Dispose()
        Else
            MessageBox.Show("Votre version d'briveLia est à jour !", "Rechercher les mises à jour", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

End Class
