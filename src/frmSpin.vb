Imports FastColoredTextBoxNS
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Runtime.Serialization.Formatters.Soap
Public Class frmSpin

#Region "Déclarations"

    Private WORD_INSTALLED As Boolean = False    ' Booléen contenant l'information quant à la présence de Word sur la machine

#End Region

#Region "Propriétés"

    Public sPathProjet As String = ""

#End Region

#Region "Procédures privées"

    ' --------------------------------------------------------------------
    ' Nom: SetColoration
    ' Type: Sub
    ' Visibilité: Private
    ' Rôle: règles de coloration syntaxique obligatoires sur la zone de saisie du master spin
    ' --------------------------------------------------------------------

    Private Sub SetColoration(ByVal e As FastColoredTextBoxNS.TextChangedEventArgs)

        ' Only the range reported as changed is restyled, so each edit recolours just the text it
        ' touched rather than the whole master spin; its styles are cleared first so retyped
        ' characters do not keep styles from earlier content. The layout is suspended around the
        ' restyling and resumed at the end.
        With txtSpin

            .SuspendLayout()

            ' Réinitialisation des accolades existantes sur le texte
            .LeftBracket = "{"c
            .RightBracket = "}"c

            ' Définition de la coloration spécifique sur le spin
            e.ChangedRange.ClearStyle(g_MotsStyle, g_PipeStyle, g_AccoladesStyle, g_VariablesStyle)
            ' The lookbehind accepts an opening brace or a pipe and the lookahead a closing brace
            ' or a pipe, so in "{chat|chien}" both "chat" and "chien" get the word style, while
            ' the pipe and braces are styled by the next three rules.
            e.ChangedRange.SetStyle(g_MotsStyle, "(?<=[{|\|])([^{}\|]*)(?=[}|\|])", RegexOptions.Singleline)
            e.ChangedRange.SetStyle(g_PipeStyle, "[\|]", RegexOptions.Singleline)
            e.ChangedRange.SetStyle(g_AccoladesStyle, "{", RegexOptions.Singleline)
            e.ChangedRange.SetStyle(g_AccoladesStyle, "}", RegexOptions.Singleline)

            ' Gestion de la coloration pour les variables
            e.ChangedRange.SetStyle(g_VariablesStyle, "%%\w*%%", RegexOptions.Singleline)

            ' Définition des folding lines liées à la structure du spin
            e.ChangedRange.ClearFoldingMarkers()
            ' Folding markers are rebuilt on the changed range so that each brace pair becomes a
            ' collapsible block in the editor.
            e.ChangedRange.SetFoldingMarkers("{", "}")

            .ResumeLayout()

        End With

    End Sub

    ' --------------------------------------------------------------------
    ' Nom: Charger
    ' Type: Sub
    ' Visibilité: Private
    ' Rôle: charger le projet demandé
    ' --------------------------------------------------------------------
    Private Sub Charger(ByVal sPath As String)

        ' Charger first checks that the file exists, then pre-scans its XML with IsFluxProjet, and
        ' only then deserializes it into a cFormatXML. Every failure in this first block ends in
        ' the catch below, which shows the message and returns before any control is touched. On
        ' success it copies the fields into the controls, rebuilds the variables grid and appends
        ' the saved history to Spin.
        Dim oFlux As System.IO.Stream = Nothing
        Dim oXML As New cFormatXML

        Try

            ' On lit le fichier XML
            If System.IO.File.Exists(sPath) Then

                oFlux = System.IO.File.OpenRead(sPath)
                ' The type check reads the stream to its end. When it fails, the stream is closed
                ' here and the thrown SerializationException is handled by the catch below like
                ' any other load error.
                If Not IsFluxProjet(oFlux) Then
                    oFlux.Close()
                    oFlux.Dispose()
                    Throw New System.Runtime.Serialization.SerializationException("Le fichier ne correspond pas à un projet de spin.")
                End If
                ' IsFluxProjet has consumed the stream, so it must be rewound before the formatter
                ' reads it again.
                oFlux.Position = 0
                Dim oSerialiseur As New SoapFormatter
                oXML = CType(oSerialiseur.Deserialize(oFlux), cFormatXML)
                oFlux.Close()
                oFlux.Dispose()

            Else
                Throw New System.IO.FileNotFoundException("Le fichier " & sPath & " est introuvable.")
            End If

        Catch ex As Exception

            ' A stream that failed while open is closed here. The early exit leaves the form
            ' exactly as it was before the call.
            If oFlux IsNot Nothing Then oFlux.Close()
            Windows.Forms.MessageBox.Show("Une erreur s'est produite lors du chargement du projet :" & vbCrLf & ex.Message, "Chargement non effectué", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub

        End Try

        ' An empty title makes the form close. Files written by Sauvegarder or Enregistrer always
        ' carry a title, because both replace an empty name with "(sans nom)".
        If oXML.Titre.Length > 0 Then

            ' On charge en mémoire les informations
            Try

                With oXML
                    txtNom.Text = .Titre
                    Me.Text = "SPIN : " & .Titre
                    txtSpin.Text = .MasterSpin
                    ' Clearing the undo stack stops Undo from reverting the loaded master spin
                    ' back to the empty editor.
                    txtSpin.ClearUndo()

                    chkControleSimilaritéHisto.Checked = .ControleSimilarité
                    chkCopieAuto.Checked = .CopieAutoPP
                    chkDansFichier.Checked = .GénérerFichier
                    txtFichier.Text = .PathFichier
                    chkFiltrageStopWords.Checked = .FiltrageStopWords
                    txtStopwords.Text = .ListeStopWords
                    nudNbSpins.Value = .NbVersions
                    nudLimitHisto.Value = .NbItérations
                    nudSimAccept.Value = .TauxMaxSimilarité
                    chkViderHistoSérie.Checked = .VidageHistoSérie
                    chk1Fichier1Spin.Checked = .UnFichierParSpin

                    chkVarVidage.Checked = .VidageHistoVar
                    chkVarFichier.Checked = .GénérerFichierVar
                    txtVarFichier.Text = .PathFichierVar
                    chkVar1fichier1spin.Checked = .UnFichierParSpinVar

                    ' Entry 0 of Variables holds the tab-separated column names, and each later
                    ' entry holds one tab-separated row of values. This is the same layout
                    ' Sauvegarder and Enregistrer write.
                    If .Variables.Count > 0 Then

                        Dim s As String
                        Dim sCelluleTab() As String
                        Dim sLigneCourante As String = ""
                        Dim i As Integer

                        grdVar.Columns.Clear()
                        grdVar.Rows.Clear()
                        i = 0

                        ' On réinitialise le tableau des variables
                        For Each s In .Variables
                            If i = 0 Then
                                For Each sLigneCourante In s.Split(CChar(vbTab))
                                    grdVar.Columns.Add(Me.Normaliser(sLigneCourante, grdVar), sLigneCourante)
                                Next
                            Else
                                ' Each row array is sized to the column count. A value line with
                                ' more tab fields than there are header names overflows this
                                ' array, and the resulting exception lands in the catch that
                                ' reports a data format error.
                                ReDim sCelluleTab(grdVar.ColumnCount - 1)
                                '  Traitements à effectuer si c'est une ligne de valeur
                                Dim k As Integer = 0
                                For Each sLigneCourante In s.Split(CChar(vbTab))
                                    sCelluleTab(k) = sLigneCourante
                                    k += 1
                                Next
                                grdVar.Rows.Add(sCelluleTab)
                            End If
                            i += 1
                        Next

                        ' The variable menu and the variable-driven generation button are
                        ' refreshed only when the file contained variables.
                        AddVar2Menu()
                        cmdSpinVar.Enabled = (grdVar.ColumnCount > 0)

                    End If

                    ' Chargement de l'historique
                    Spin.Texte = .MasterSpin
                    ' Saved variants are appended to Spin's history without clearing it first, so
                    ' the similarity checks compare new spins against them.
                    For Each sHisto As String In .Historique
                        Spin.Historique.Add(sHisto)
                    Next

                    ' The project path comes from the PathProjet value stored in the file, not
                    ' from the sPath argument that was opened.
                    sPathProjet = .PathProjet

                End With

                ' The processing tabs stay disabled unless the loaded master spin is non-blank and
                ' passes Spin.IsOKToSpin.
                If txtSpin.Text.Trim.Length > 0 Then
                    If Spin.IsOKToSpin(txtSpin.Text) Then
                        Me.tabTrait.Enabled = True
                    Else
                        Me.tabTrait.Enabled = False
                    End If
                Else
                    Me.tabTrait.Enabled = False
                End If

            Catch ex As Exception

                Windows.Forms.MessageBox.Show("Une erreur s'est produite lors de l'initialisation des données du projet : format incorrect au niveau des données !", "Chargement non valide", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try

        Else
            ' Projet sans titre : on ferme la fenêtre.
            Me.Close()

        End If

    End Sub

    ' --------------------------------------------------------------------
    ' Nom: IsFluxProjet
    ' Type: Function
    ' Visibilité: Private
    ' Rôle: vérifier que le flux SOAP ne référence que les types d'un projet
    ' --------------------------------------------------------------------
    Private Function IsFluxProjet(ByVal oFlux As System.IO.Stream) As Boolean

        ' Before deserializing, IsFluxProjet walks every element of the SOAP XML. It checks the
        ' element's namespace and local name, and every attribute value written as prefix:name,
        ' against a small allow-list of CLR types. If any element or attribute fails the check,
        ' the function returns False at once.
        Const CLR_NS As String = "http://schemas.microsoft.com/clr/"
        Dim oType As Type = GetType(cFormatXML)
        Dim sProjetNs As String = CLR_NS & "nsassem/" & oType.Namespace & "/" & oType.Assembly.GetName().Name & ","
        ' The allowed project type name is the full name with the namespace and its dot removed.
        ' For the nested cFormatXML class this keeps the enclosing form's name as the first part.
        Dim sProjetNom As String = oType.FullName.Substring(oType.Namespace.Length + 1)

        Dim bAutorise As Func(Of String, String, Boolean) = _
            Function(sNs As String, sNom As String) As Boolean
                ' Names outside the CLR namespace prefix, such as the SOAP envelope and XML Schema
                ' types, pass the check, and so does a missing namespace.
                If sNs Is Nothing OrElse Not sNs.StartsWith(CLR_NS, StringComparison.OrdinalIgnoreCase) Then Return True
                Dim sTypeNom As String = System.Xml.XmlConvert.DecodeName(sNom)
                Dim iCrochet As Integer = sTypeNom.IndexOf("["c)
                ' Anything from the first bracket onward, such as an array suffix, is dropped so
                ' that only the bare type name is compared.
                If iCrochet >= 0 Then sTypeNom = sTypeNom.Substring(0, iCrochet)
                Dim sUri As String = Uri.UnescapeDataString(sNs)
                ' Two CLR types are accepted: ArrayList from System.Collections, which carries
                ' Historique and Variables, and the project type from this assembly's namespace.
                If sUri = CLR_NS & "ns/System.Collections" AndAlso sTypeNom = "ArrayList" Then Return True
                Return sUri.StartsWith(sProjetNs, StringComparison.Ordinal) AndAlso sTypeNom = sProjetNom
            End Function

        Dim oSettings As New System.Xml.XmlReaderSettings
        oSettings.DtdProcessing = System.Xml.DtdProcessing.Parse
        oSettings.XmlResolver = Nothing

        ' The reader reports element nodes one by one. For each element, every attribute is
        ' inspected before MoveToElement returns the reader to the element so that Read can
        ' continue to the next node.
        Using oLecteur As System.Xml.XmlReader = System.Xml.XmlReader.Create(oFlux, oSettings)
            While oLecteur.Read()
                If oLecteur.NodeType = System.Xml.XmlNodeType.Element Then
                    If Not bAutorise(oLecteur.NamespaceURI, oLecteur.LocalName) Then Return False
                    While oLecteur.MoveToNextAttribute()
                        Dim sValeur As String = oLecteur.Value
                        ' An attribute value such as "a1:SomeType" is split at its first colon;
                        ' the prefix "a1" is resolved to a namespace through the reader and
                        ' "SomeType" is checked. A value with no colon is looked up with an empty
                        ' prefix and checked as a whole.
                        Dim iPos As Integer = sValeur.IndexOf(":"c)
                        Dim sPrefixe As String = If(iPos > 0, sValeur.Substring(0, iPos), "")
                        If Not bAutorise(oLecteur.LookupNamespace(sPrefixe), sValeur.Substring(iPos + 1)) Then Return False
                    End While
                    oLecteur.MoveToElement()
                End If
            End While
        End Using

        ' True means that every element and attribute passed. Malformed XML makes Read throw
        ' instead, and Charger reports that exception as a load failure.
        Return True

    End Function

    ' --------------------------------------------------------------------
    ' Nom: Sauvegarder
    ' Type: Function
    ' Visibilité: Private
    ' Rôle: enregistrer le projet (sous...)
    ' --------------------------------------------------------------------

    Private Function Sauvegarder() As Boolean

        ' Sauvegarder asks for a file name, pre-filled with the current project path, and adopts
        ' the chosen name as sPathProjet before it writes. It returns False when the dialog is
        ' cancelled or the write fails, so callers can tell whether the project was saved.
        Dim oXML As New cFormatXML
        Dim oDial As New SaveFileDialog
        With oDial
            .Filter = "Fichier projet briveLia|*.spin|Tous les fichiers|*.*"
            .FileName = sPathProjet
            .AddExtension = True
            .DefaultExt = "spin"
            .Title = "Sauvegarde du projet de spin"
        End With

        ' A cancelled dialog leaves sPathProjet unchanged and skips straight to the final False.
        If oDial.ShowDialog() = Windows.Forms.DialogResult.OK Then

            sPathProjet = oDial.FileName

            Dim oFlux As System.IO.Stream

            With oXML
                ' A blank name is stored as "(sans nom)", which guarantees a non-empty title so
                ' that Charger does not close the form on reload.
                .Titre = IIf(txtNom.Text.Trim.Length > 0, txtNom.Text.Trim, "(sans nom)")
                .MasterSpin = txtSpin.Text
                .ControleSimilarité = chkControleSimilaritéHisto.Checked
                .CopieAutoPP = chkCopieAuto.Checked
                .GénérerFichier = chkDansFichier.Checked
                .PathFichier = txtFichier.Text
                .FiltrageStopWords = chkFiltrageStopWords.Checked
                .ListeStopWords = txtStopwords.Text
                .NbVersions = nudNbSpins.Value
                .NbItérations = nudLimitHisto.Value
                .TauxMaxSimilarité = nudSimAccept.Value
                .VidageHistoSérie = chkViderHistoSérie.Checked
                .UnFichierParSpin = chk1Fichier1Spin.Checked

                .VidageHistoVar = chkVarVidage.Checked
                .GénérerFichierVar = chkVarFichier.Checked
                .PathFichierVar = txtVarFichier.Text
                .UnFichierParSpinVar = chkVar1fichier1spin.Checked


                ' Variables are written only when the grid has columns and more than one row. The
                ' header line uses column Names, which are the identifiers used in %%name%%
                ' placeholders, not the header captions.
                If grdVar.ColumnCount > 0 AndAlso grdVar.RowCount > 1 Then

                    .Variables.Clear()

                    Dim y As Integer = 0, sLigne As String = ""
                    Dim iCol As DataGridViewColumn
                    Dim iRow As DataGridViewRow
                    Dim iCell As DataGridViewCell

                    For Each iCol In grdVar.Columns
                        If y > 0 Then
                            sLigne &= vbTab
                        End If
                        sLigne &= iCol.Name
                        y += 1
                    Next
                    .Variables.Add(sLigne)

                    For Each iRow In grdVar.Rows
                        y = 0
                        sLigne = ""
                        ' Serialization stops at the first row whose first cell is empty, which
                        ' leaves out the grid's blank trailing row and any rows after such a gap.
                        If iRow.Cells(0).Value Is Nothing Then Exit For
                        For Each iCell In iRow.Cells
                            If y > 0 Then
                                sLigne &= vbTab
                            End If
                            sLigne &= CStr(iCell.Value)
                            y += 1
                        Next
                        .Variables.Add(sLigne)
                    Next
                End If

                ' Chargement de l'historique
                For Each sHisto As String In Spin.Historique
                    .Historique.Add(sHisto)
                Next

                .PathProjet = sPathProjet

            End With

            Try

                ' File.Create replaces any existing file. If creation or serialization throws, the
                ' user sees the message and the function returns False.
                oFlux = System.IO.File.Create(sPathProjet)

                ' Sérialisation
                Dim oSerialiseur As New SoapFormatter
                oSerialiseur.Serialize(oFlux, oXML)

                ' Fermeture du flux en écriture
                oFlux.Close()
                oFlux.Dispose()

                ' On enregistre le fichier dans la liste des derniers ouverts
                frmSpinning.Add2DerniersFichiers(sPathProjet)
                Return True

            Catch ex As Exception

                Windows.Forms.MessageBox.Show("Une erreur s'est produite lors de la sauvegarde du projet :" & vbCrLf & ex.Message, "Sauvegarde non effectuée", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try

        End If
        Return False

    End Function

    ''' <summary>
    ''' Menu items built by AddVar2Menu display "%%name%%", and clicking one inserts that text at
    ''' the caret or over the current selection.
    ''' </summary>
    Private Sub ClickVar(ByVal sender As System.Object, ByVal e As System.EventArgs)

        txtSpin.SelectedText = CType(sender, ToolStripMenuItem).Text

    End Sub

    ''' <summary>
    ''' This link only displays a fixed help message about how the similarity rate is computed.
    ''' </summary>
    Private Sub lnkSimilarité_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSimilarité.LinkClicked
        Dim sMsg As String = ""
        sMsg &= "Le contrôle de similarité est établi sur le mariage de deux algorithmes :" & vbCrLf
        sMsg &= "- la très connue distance de Levenshtein (nombre minimal de caractères qu'il faut supprimer, insérer ou remplacer pour passer d’une chaîne à l’autre)" & vbCrLf
        sMsg &= "- l'algorithme de Kuhn-Munkres, dit méthode hongroise, permettant de retrouver les mots les plus proches de chaque chaîne pour les comparer avec le premier algorithme" & vbCrLf & vbCrLf
        sMsg &= "L'objectif est d'établir un contrôle de similarité sur le champs lexical utilisé quel que soit l'ordre des mots, garantissant ainsi le maximum de sécurité en matière de contenu dupliqué au sein de chaque version de spin."

        sMsg &= vbCrLf & vbCrLf & "Le taux de similarité obtenu est un pourcentage (noté entre 0 - chaînes totalement différentes - et 1 - chaînes sémantiquement identiques), que l'on peut améliorer encore en supprimant les stop words du texte." & vbCrLf & vbCrLf
        sMsg &= "L'algorithme étant relativement sévère (notamment sur les petits spins) n'abusez pas de valeurs trop faibles concernant la valeur maximale de similarité !"
        MessageBox.Show(sMsg, "Quel algorithme pour le contrôle de similarité ?", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub chk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkControleSimilaritéHisto.CheckedChanged, chkFiltrageStopWords.CheckedChanged
        _CheckParams()
    End Sub

    ''' <summary>
    ''' The stop-word option depends on similarity control. The stop-word list needs both options
    ''' checked, and the iteration limit and threshold inputs follow similarity control alone.
    ''' </summary>
    Private Sub _CheckParams()
        Me.chkFiltrageStopWords.Enabled = Me.chkControleSimilaritéHisto.Checked
        Me.txtStopwords.Enabled = (Me.chkFiltrageStopWords.Checked And Me.chkControleSimilaritéHisto.Checked)
        Me.lblStopWords.Enabled = (Me.chkFiltrageStopWords.Checked And Me.chkControleSimilaritéHisto.Checked)

        Me.lblLimitHisto.Enabled = Me.chkControleSimilaritéHisto.Checked
        Me.nudLimitHisto.Enabled = Me.chkControleSimilaritéHisto.Checked

        Me.lblSimAccept.Enabled = Me.chkControleSimilaritéHisto.Checked
        Me.nudSimAccept.Enabled = Me.chkControleSimilaritéHisto.Checked
    End Sub

    Private Sub frmSpin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The save prompt is skipped only when both the name and the master spin are blank. In any
        ' other case closing asks Yes, No or Cancel.
        If Not (txtNom.Text.Trim.Length = 0 AndAlso txtSpin.Text.Trim.Length = 0) Then
            Select Case MessageBox.Show("Voulez-vous sauvegarder ce projet de spin ?", "Fermeture du projet", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                Case Windows.Forms.DialogResult.Yes

                    ' On enregistre le projet
                    ' --> s'il y a un projet en cours, on enregistre directement
                    ' --> sauvegarde annulée ou en échec : le projet reste ouvert
                    If sPathProjet.Length > 0 Then
                        ' Both save paths return False on failure or cancellation, which cancels
                        ' the close so unsaved work stays open.
                        e.Cancel = Not Enregistrer()
                    Else
                        e.Cancel = Not Sauvegarder()
                    End If

                Case Windows.Forms.DialogResult.Cancel

                    e.Cancel = True

                Case Else

                    e.Cancel = False       ' Normalement useless car c'est la valeur par défaut de la propriété Cancel

            End Select

        End If

    End Sub

    Private Sub txtNom_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNom.Validated
        ' The window caption follows the project name each time the name box is validated.
        Me.Text = "SPIN : " & txtNom.Text
    End Sub

    Private Sub txtSpin_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSpin.DoubleClick

        ' Pending window messages are processed before the selection is read.
        Application.DoEvents()

        Try
            If chkModeSynonyme.Checked() Then
                ' When nothing visible is selected, the selection is widened one character at a
                ' time: first leftward until the text start or a character that is not a letter,
                ' digit or hyphen, then rightward until the text end or such a character. Any
                ' exception from this stepping is swallowed by the empty catch.
                If txtSpin.SelectedText.Trim.Length = 0 And txtSpin.Text.Trim.Length > 0 Then
                    Dim iLength As Int16 = CShort(txtSpin.SelectionLength)
                    Do
                        txtSpin.SelectionStart -= 1
                        iLength += 1
                        txtSpin.SelectionLength = iLength
                    Loop Until txtSpin.SelectionStart = 0 OrElse Not (Char.IsLetterOrDigit(txtSpin.Text.Chars(txtSpin.SelectionStart - 1)) Or txtSpin.Text.Chars(txtSpin.SelectionStart - 1) = "-"c)

                    Do
                        iLength += 1
                        txtSpin.SelectionLength = iLength
                    Loop Until txtSpin.SelectionStart + txtSpin.SelectionLength = txtSpin.Text.Length OrElse Not (Char.IsLetterOrDigit(txtSpin.Text.Chars(txtSpin.SelectionStart + txtSpin.SelectionLength)) Or txtSpin.Text.Chars(txtSpin.SelectionStart + txtSpin.SelectionLength) = "-"c)
                End If

                If txtSpin.SelectedText.Contains(" ") Then
                    ' Only the first word of a selection is kept. For example, "bon jour" is cut
                    ' to "bon" before the synonym dialog opens.
                    txtSpin.SelectionLength = txtSpin.SelectedText.IndexOf(" "c)
                End If
                GetSynonymes()
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Every edit restyles the changed range and then updates the status label with the validity of
    ''' the whole master spin.
    ''' </summary>
    Private Sub txtSpin_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSpin.TextChanged

        ' Coloration du master spin : règles stables
        SetColoration(CType(e, FastColoredTextBoxNS.TextChangedEventArgs))

        ' Vérification de la validité du master spin
        If txtSpin.Text.Trim.Length > 0 Then
            If Spin.IsOKToSpin(txtSpin.Text) Then
                Me.lblEtat.Text = ""
            Else
                Dim RegEx1, RegEx2 As System.Text.RegularExpressions.Regex
                Dim iCpt1, iCpt2 As Integer

                ' The message only counts braces. For example, "{a|b" gives "1 × {   0 × }", and
                ' it shows the counts whatever made IsOKToSpin fail.
                RegEx1 = New System.Text.RegularExpressions.Regex("{")
                iCpt1 = RegEx1.Matches(txtSpin.Text).Count
                RegEx2 = New System.Text.RegularExpressions.Regex("}")
                iCpt2 = RegEx2.Matches(txtSpin.Text).Count
                Me.lblEtat.Text = "Masterspin non valide : " & iCpt1.ToString & " × {   " & iCpt2.ToString & " × }"
            End If
        Else
            Me.lblEtat.Text = "Aucun texte à spinner"
        End If

    End Sub

#End Region

#Region "Propriétés privées"

    ' Propriétés par défaut nécessaires à la coloration syntaxique
    Private g_iMinCar, g_iMaxCar, g_iMinMots, g_iMaxMots As Integer
    ''' <summary>
    ''' This flag is shared by the series and variable loops. It is reset to False when a run
    ''' starts, set by either stop button, and polled after each DoEvents call.
    ''' </summary>
    Private g_ArrêtDemandé As Boolean = False
    ''' <summary>
    ''' These four text styles are created in frmSpin_Shown from colours in the settings and used by
    ''' SetColoration.
    ''' </summary>
    Private g_AccoladesStyle As TextStyle
    Private g_PipeStyle As TextStyle
    Private g_MotsStyle As TextStyle
    Private g_VariablesStyle As TextStyle
    Private g_SameWordsStyle As New MarkerStyle(New SolidBrush(Color.FromArgb(40, Color.Gray)))
    ''' <summary>
    ''' AddVar2Menu builds a new autocomplete menu each time it runs, fed with the current %%name%%
    ''' placeholders.
    ''' </summary>
    Private g_Autocomplete As AutocompleteMenu

#End Region

#Region "Déclarations formulaire"

    ''' <summary>
    ''' This single spin object serves the whole form. It holds the master spin text, the stop words
    ''' and the history that every generation path appends to and checks similarity against.
    ''' </summary>
    Private Spin As New clsSpin("")            ' Spin actif

#End Region

#Region "Evènements formulaire"

    ''' <summary>
    ''' The constructor fills the stop-word box from the settings, detects the word-processor
    ''' automation class and loads a project when a path is given. It then gives the form a name
    ''' based on its hash code.
    ''' </summary>
    Public Sub New(Optional ByVal sPath As String = "")

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        txtStopwords.Text = My.Settings.Stopwords

        '  Vérification de la présence de Microsoft Word
        Try
            Dim oKey, oKeyApp As Microsoft.Win32.RegistryKey
            oKey = Microsoft.Win32.Registry.ClassesRoot

            ' The presence of the Word.Application key under HKEY_CLASSES_ROOT decides
            ' WORD_INSTALLED. Any registry exception is swallowed, which leaves the flag False.
            oKeyApp = oKey.OpenSubKey("Word.Application")
            WORD_INSTALLED = Not (oKeyApp Is Nothing)

            oKey.Close()
            oKeyApp.Dispose()
            oKey.Dispose()

        Catch ex As Exception
        End Try

        ' The option that sends synonym lookups through that automation class is shown only when
        ' the key was found.
        chkWord.Visible = WORD_INSTALLED

        SynonymesToolStripMenuItem.Enabled = True

        If sPath.Length > 0 Then
            Charger(sPath)
        End If

        ' Form names are made distinct per instance by appending the hash code.
        Me.Name = "frmSpin" & Me.GetHashCode.ToString()

    End Sub

    ''' <summary>
    ''' One variant is generated per click. With similarity control on, drafts are regenerated until
    ''' the highest similarity to the history is at or below the accepted rate. The result is then
    ''' shown, optionally copied to the clipboard, and added to the history.
    ''' </summary>
    Private Sub cmdSpin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpin.Click
        ' Le bouton a été déclenché : on vérifie que le master spin est valide, puis on le spinne

        Dim fSimilaritéMax As Single = 0                                ' Similarité maximale constatée au fil des spins
        Dim sTmp As String = ""
        ' Vérification que le master spin a été correctement saisi
        If txtSpin.Text.Trim.Length = 0 Or Spin.IsOKToSpin(txtSpin.Text) = False Then
            Windows.Forms.MessageBox.Show("Votre masterspin n'est pas valide : merci de vérifier votre saisie !", "Génération du spin impossible", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        ' The spin object is reloaded from the editor on every click, so edits made since the last
        ' generation are taken into account.
        Spin.SetText(txtSpin.Text)

        If Me.chkControleSimilaritéHisto.Checked Then
            If Me.chkFiltrageStopWords.Checked Then
                Spin.StopWords.Clear()
                Spin.AddStopWordList(txtStopwords.Text)
            End If
            ' iCompteur counts down the allowed attempts. For example, with a limit of 3, a prompt
            ' appears once three drafts have been drawn, and answering Yes restarts the countdown
            ' at 3.
            Dim iCompteur As Integer = CInt(Me.nudLimitHisto.Value)
            Do
                sTmp = Spin.Aléatoire("")
                fSimilaritéMax = Spin.GetMaxSimRateFromHisto(sTmp, Me.chkFiltrageStopWords.Checked)
                iCompteur -= 1
                If iCompteur = 0 Then
                    ' On a atteint le nombre d'itérations maxi sans résultat satisfaisant : on demande à l'utilisateur de choisir le résultat ou de continuer...
                    If MessageBox.Show("Le nombre maximal d'itérations avant blocage a été atteint : voulez-vous relancer à  nouveau la génération ?" & vbCrLf & vbCrLf & "Pour ne plus avoir ce message, augmentez le nombre d'itérations maxi autorisé.", "Nombre d'itérations maxi atteint", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' Declining ends the click without a result and without changing the
                        ' history.
                        iCompteur = CInt(Me.nudLimitHisto.Value)
                    Else
                        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
                        Exit Sub
                    End If
                End If
            Loop Until fSimilaritéMax <= CSng(Me.nudSimAccept.Value)

            Me.txtResult.Text = sTmp
        Else
            Me.txtResult.Text = Spin.Aléatoire("")
        End If

        ' Si il y a copie automatique dans le presse-papier, on y copie le résultat
        ' SetText refuse un texte vide : une variante vide vide le presse-papier
        If Me.chkCopieAuto.Checked Then
            If Me.txtResult.Text.Length > 0 Then My.Computer.Clipboard.SetText(Me.txtResult.Text) Else My.Computer.Clipboard.Clear()
        End If
        ' The variant is added to the history even when similarity control is off, so later checks
        ' also compare against it.
        Spin.Historique.Add(Me.txtResult.Text)
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Selecting the history tab rebuilds the grid from Spin's history and computes minimum and
    ''' maximum lengths, in characters and in words.
    ''' </summary>
    Private Sub tabTrait_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabTrait.Selected
        If e.TabPage Is Me.tabHisto Then

            ' L'onglet historique vient d'être sélectionné : on affiche son contenu !
            Me.grdHisto.Rows.Clear()
            Dim iMaxCar As Integer = 0
            Dim iMinCar As Integer = 0
            Dim iMaxMots As Integer = 0
            Dim iMinMots As Integer = 0
            Dim iCpt As Integer = 0
            For Each sTmp As String In Spin.Historique
                Dim str() As String = {sTmp}
                Me.grdHisto.Rows.Add(str)
                iCpt += 1
                iMaxCar = CInt(IIf(iMaxCar < sTmp.Length, sTmp.Length, iMaxCar))
                ' Zero means "not set yet", so the first entry always sets the minimum. For
                ' lengths 120, 80 and 95 the result is min 80 and max 120.
                iMinCar = CInt(IIf(iMinCar > sTmp.Length Or iMinCar = 0, sTmp.Length, iMinCar))
                Dim iNbMots As Integer = NbMots(sTmp)
                iMaxMots = CInt(IIf(iMaxMots < iNbMots, iNbMots, iMaxMots))
                iMinMots = CInt(IIf(iMinMots > iNbMots Or iMinMots = 0, iNbMots, iMinMots))
            Next

            ' These bounds are kept in fields so the export dialog can be initialised with them.
            Me.g_iMaxCar = iMaxCar
            Me.g_iMinCar = iMinCar
            Me.g_iMaxMots = iMaxMots
            Me.g_iMinMots = iMinMots

            ' Gestion des libellés
            Me.lnkHistoClear.Enabled = (Me.grdHisto.Rows.Count > 0)
            Me.lnkHistoExporter.Enabled = (Me.grdHisto.Rows.Count > 0)
            Me.CopierHistoToolStripMenuItem.Enabled = (Me.grdHisto.Rows.Count > 0)
            Me.lblStatsHisto.Text = iCpt.ToString & " variantes générées - de " & iMinCar.ToString & " à " & iMaxCar.ToString & " " _
                & "car. / de " & iMinMots.ToString & " à " & iMaxMots.ToString & " mots"
        End If

    End Sub

    ''' <summary>
    ''' After confirmation, the history is emptied in Spin and in the grid, and the export and copy
    ''' commands are disabled.
    ''' </summary>
    Private Sub lnkHistoClear_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHistoClear.LinkClicked

        If MessageBox.Show("Confirmez-vous la suppression de l'historique des spins sur ce projet ?", "Suppression de l'historique", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

            Spin.Historique.Clear()
            Me.grdHisto.Rows.Clear()

            ' Gestion des libellés
            Me.lnkHistoClear.Enabled = False
            Me.lnkHistoExporter.Enabled = False
            Me.CopierHistoToolStripMenuItem.Enabled = False
            Me.lblStatsHisto.Text = "Aucun historique"

            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

        End If

    End Sub

    ''' <summary>
    ''' Exporting filters the history by the dialog's bounds and then writes to one file, to one
    ''' file per variant, or to the clipboard.
    ''' </summary>
    Private Sub lnkHistoExporter_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHistoExporter.LinkClicked


        ' The dialog receives the bounds last computed when the history tab was selected.
        Dim oDial As New frmExport(Me.g_iMinCar, Me.g_iMaxCar, Me.g_iMinMots, Me.g_iMaxMots)

        If oDial.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim sText As String = ""
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

            If oDial.chkDansFichier.Checked Then
                ' Character-length filtering takes precedence: the word-count filter is used only
                ' when the length filter is unchecked, and with neither every variant is kept.
                Dim oList As New List(Of String)

                ' GESTION DES FILTRES AVANT EXPORT
                If oDial.chkFiltreCar.Checked Then
                    For Each s As String In Spin.Historique
                        If s.Length >= oDial.nudMinCar.Value And s.Length <= oDial.nudMaxCar.Value Then
                            oList.Add(s)
                        End If
                    Next
                ElseIf oDial.chkFiltreMots.Checked Then
                    For Each s As String In Spin.Historique
                        If NbMots(s) >= oDial.nudMinMots.Value And NbMots(s) <= oDial.nudMaxMots.Value Then
                            oList.Add(s)
                        End If
                    Next
                Else
                    ' On exporte sans filtre : la liste d'export contient l'historique complète
                    For Each s As String In Spin.Historique
                        oList.Add(s)
                    Next
                End If

                If oDial.txtFichier.Text.Length > 0 Then
                    ' GESTION DES EXPORTS - DANS FICHIER
                    If oDial.chk1fichier1spin.Checked Then
                        Try
                            Dim iCpt As Integer = 1
                            For Each sTmp As String In oList
                                ' Each file name is built by inserting a counter before ".txt", so
                                ' "out.txt" becomes "out1.txt", "out2.txt" and so on. Files are
                                ' overwritten and written in code page 1252.
                                Dim oFlux As New IO.StreamWriter(oDial.txtFichier.Text.Replace(".txt", iCpt.ToString & ".txt"), False, System.Text.Encoding.GetEncoding(1252))
                                oFlux.Write(sTmp)
                                oFlux.Close()
                                iCpt += 1
                            Next
                        Catch ex As Exception
                            Windows.Forms.MessageBox.Show("Les fichiers n'ont pas pu être créés correctement !" & vbCrLf & vbCrLf & ex.ToString, "Création de fichier échouée", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End Try
                    Else
                        Try
                            Dim oFlux As New IO.StreamWriter(oDial.txtFichier.Text, False, System.Text.Encoding.GetEncoding(1252))
                            For Each s As String In oList
                                ' In single-file mode each variant is followed by a line break,
                                ' the separator line from the settings and another line break.
                                oFlux.Write(s & vbCrLf & My.Settings.SéparateurDeLignes & vbCrLf)
                            Next
                            oFlux.Close()
                        Catch ex As Exception
                            Windows.Forms.MessageBox.Show("Le fichier n'a pas pu être créé !" & vbCrLf & vbCrLf & ex.ToString, "Création de fichier échouée", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End Try
                    End If
                Else
                    Windows.Forms.MessageBox.Show("La désignation de fichier spécifiée pour l'export est incorrecte !", "Export non valide", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

            Else
                ' GESTION DES EXPORTS - DANS LE PRESSE-PAPIER
                ' GESTION DES FILTRES AVANT EXPORT
                If oDial.chkFiltreCar.Checked Then
                    For Each s As String In Spin.Historique
                        If s.Length >= oDial.nudMinCar.Value And s.Length <= oDial.nudMaxCar.Value Then
                            ' For the clipboard, each variant is trimmed and has its CRLF pairs
                            ' removed, so the variants end up one per line.
                            sText &= IIf(sText.Length > 0, vbCrLf, "") & s.Trim.Replace(vbCrLf, "")
                        End If
                    Next
                ElseIf oDial.chkFiltreMots.Checked Then
                    For Each s As String In Spin.Historique
                        If NbMots(s) >= oDial.nudMinMots.Value And NbMots(s) <= oDial.nudMaxMots.Value Then
                            sText &= IIf(sText.Length > 0, vbCrLf, "") & s.Trim.Replace(vbCrLf, "")
                        End If
                    Next
                Else
                    ' On exporte sans filtre
                    For Each s As String In Spin.Historique
                        sText &= IIf(sText.Length > 0, vbCrLf, "") & s.Trim.Replace(vbCrLf, "")
                    Next
                End If

                My.Computer.Clipboard.SetText(sText)
                MessageBox.Show("L'historique a été copié dans le presse-papier !", "Export terminé", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

        End If

        oDial.Dispose()

    End Sub

    ''' <summary>
    ''' Series generation produces the requested number of variants using the same similarity loop
    ''' as a single spin. Each result is added to the history and to a local list, and files are
    ''' written only if the full count was reached.
    ''' </summary>
    Private Sub cmdSpinSérie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpinSérie.Click
        ' Génération de spins en série
        ' Le bouton a été déclenché : on vérifie que le master spin est valide, puis on le spinne
        ' Vérification que le master spin a été correctement saisi
        If txtSpin.Text.Trim.Length = 0 Or Spin.IsOKToSpin(txtSpin.Text) = False Then
            Windows.Forms.MessageBox.Show("Votre masterspin n'est pas valide : merci de vérifier votre saisie !", "Génération du spin impossible", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' le curseur devient un sablier
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        Me.UseWaitCursor = True

        ' Vidage de l'historique au besoin avant de commencer la génération
        If Me.chkViderHistoSérie.Checked Then
            ' With this option checked, the history is emptied before the series, so similarity is
            ' checked only within the new batch.
            Spin.Historique.Clear()
        End If

        ' Apparition des indicateurs de déroulement
        Me.prgResultSérie.Visible = True
        Me.chkViderHistoSérie.Visible = False
        Me.prgResultSérie.Minimum = 0
        Me.prgResultSérie.Maximum = CInt(Me.nudNbSpins.Value)
        Me.prgResultSérie.Value = 0
        ' The stop flag is reset before the loop so that a click from an earlier run cannot end
        ' this one.
        g_ArrêtDemandé = False

        ' Bouton d'arrêt pour permettre à l'utilisateur d'interrompre la génération
        Me.cmdSpinSérie.Visible = False
        Me.cmdStopSérie.Visible = True
        Me.cmdStopSérie.Cursor = Cursors.Arrow
        Me.cmdStopSérie.UseWaitCursor = False

        Dim iListeHistoSerie As New List(Of String)

        For i As Integer = 1 To CInt(Me.nudNbSpins.Value)

            ' DoEvents lets a click on the stop button run and set the flag before the next
            ' variant is started.
            Application.DoEvents()

            ' Arrêt si l'utilisateur demande une interruption
            If g_ArrêtDemandé = True Then
                Exit For
            End If

            Dim fSimilaritéMax As Single = 0                                ' Similarité maximale constatée au fil des spins
            Dim sTmp As String = ""

            Spin.SetText(txtSpin.Text)
            If Me.chkControleSimilaritéHisto.Checked Then
                If Me.chkFiltrageStopWords.Checked Then
                    Spin.StopWords.Clear()
                    Spin.AddStopWordList(txtStopwords.Text)
                End If

                Dim iCompteur As Integer = CInt(Me.nudLimitHisto.Value)
                Do
                    sTmp = Spin.Aléatoire("")
                    fSimilaritéMax = Spin.GetMaxSimRateFromHisto(sTmp, Me.chkFiltrageStopWords.Checked)
                    iCompteur -= 1

                    If iCompteur = 0 Then
                        ' On a atteint le nombre d'itérations maxi sans résultat satisfaisant : on demande à l'utilisateur de choisir le résultat ou de continuer...
                        If MessageBox.Show("Le nombre maximal d'itérations avant blocage a été atteint sur un spin : voulez-vous poursuivre la génération ?" & vbCrLf & vbCrLf & "Pour ne plus avoir ce message, augmentez le nombre d'itérations maxi autorisé.", "Nombre d'itérations maxi atteint", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            iCompteur = CInt(Me.nudLimitHisto.Value)
                        Else
                            ' Exit For leaves the whole series, not just the retry loop. The list
                            ' then holds fewer items than requested, which skips the export.
                            Exit For
                        End If
                    End If
                Loop Until fSimilaritéMax <= CSng(Me.nudSimAccept.Value)

                Me.txtResultSérie.Text = sTmp
            Else
                Me.txtResultSérie.Text = Spin.Aléatoire("")
            End If

            ' Each accepted variant goes into the history at once, so the next iteration's
            ' similarity check includes it.
            Spin.Historique.Add(Me.txtResultSérie.Text)
            ' On ajoute à la liste et on augmente la barre de progression
            iListeHistoSerie.Add(Me.txtResultSérie.Text)
            Me.prgResultSérie.Value += 1
            Me.prgResultSérie.Refresh()

        Next

        Me.cmdSpinSérie.Visible = True
        Me.cmdStopSérie.Visible = False

        ' Gestion des exports
        Dim bSuccess As Boolean = True
        ' Export happens only when the run produced exactly the requested count. A run that was
        ' stopped or refused keeps its variants in the history but writes no files.
        If iListeHistoSerie.Count = nudNbSpins.Value Then
            ' Seulement si nous avons bien généré tous les spins, nous nous autorisons à créer les fichiers texte

            ' GESTION DES EXPORTS
            If Me.chkDansFichier.Checked AndAlso Me.txtFichier.Text.Length > 0 Then
                If Me.chk1Fichier1Spin.Checked Then
                    Try
                        Dim iCpt As Integer = 1
                        For Each sTmp As String In iListeHistoSerie
                            ' The file naming here matches the history export: "series.txt" gives
                            ' "series1.txt", "series2.txt" and so on. The .txt suffix is ensured
                            ' by txtFichier_Validating.
                            Dim oFlux As New IO.StreamWriter(Me.txtFichier.Text.Replace(".txt", iCpt.ToString & ".txt"), False, System.Text.Encoding.GetEncoding(1252))
                            oFlux.Write(sTmp)
                            oFlux.Close()
                            iCpt += 1
                        Next
                    Catch ex As Exception
                        Windows.Forms.MessageBox.Show("Les fichiers n'ont pas pu être créés correctement, mais vos spins figurent dans l'historique !" & vbCrLf & vbCrLf & ex.ToString, "Création de fichier échouée", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        bSuccess = False
                    End Try
                Else
                    Try
                        Dim oFlux As New IO.StreamWriter(Me.txtFichier.Text, False, System.Text.Encoding.GetEncoding(1252))
                        For Each s As String In iListeHistoSerie
                            oFlux.Write(s & vbCrLf & My.Settings.SéparateurDeLignes & vbCrLf)
                        Next
                        oFlux.Close()

                    Catch ex As Exception
                        Windows.Forms.MessageBox.Show("Le fichier n'a pas pu être créé, mais vos spins figurent dans l'historique !" & vbCrLf & vbCrLf & ex.ToString, "Création de fichier échouée", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        bSuccess = False
                    End Try
                End If
            End If
            If bSuccess Then
                Windows.Forms.MessageBox.Show("Génération réussie : vous pouvez retrouver toutes les variantes de votre masterspin dans l'onglet historique.", "Opération terminée !", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If
        End If
        ' On cache les champs superfétatoires et le curseur de la souris reprend un aspect classique
        Me.prgResultSérie.Visible = False
        ' The series controls are restored on every path out of the loop, including a stop or a
        ' refusal.
        Me.chkViderHistoSérie.Visible = True
        Me.UseWaitCursor = False
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' The save dialog is pre-filled with the current export path when one has been typed.
    ''' </summary>
    Private Sub cmdFichier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFichier.Click

        ' On exécute la boîte de dialogue permettant de spécifier le nom du fichier à exporter
        If txtFichier.Text.Length > 0 Then Me.sfdFichier.FileName = txtFichier.Text
        If Me.sfdFichier.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.txtFichier.Text = Me.sfdFichier.FileName
        End If

    End Sub

    Private Sub chkDansFichier_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDansFichier.CheckedChanged
        ' On active / désactive la textbox qui définira le nom du fichier final et le bouton parcourir
        Me.txtFichier.Enabled = Me.chkDansFichier.Checked
        Me.cmdFichier.Enabled = Me.chkDansFichier.Checked
        Me.chk1Fichier1Spin.Enabled = Me.chkDansFichier.Checked        ' Options suivant l'export dans un fichier
    End Sub

    Private Sub CopierToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopierToolStripMenuItem.Click
        ' Copy with an empty selection is prevented because ctxMenu_Opening disables this item
        ' when nothing is selected.
        Clipboard.SetText(txtSpin.SelectedText)
    End Sub

    Private Sub CouperToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CouperToolStripMenuItem.Click
        ' Cut is done by copying the selection and then replacing it with an empty string.
        Clipboard.SetText(txtSpin.SelectedText)
        txtSpin.SelectedText = ""
    End Sub

    Private Sub CollerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CollerToolStripMenuItem.Click
        Try
            ' Paste failures, for example clipboard access errors, are swallowed and leave the
            ' editor unchanged.
            txtSpin.SelectedText = Clipboard.GetText
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CopierHistoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopierHistoToolStripMenuItem.Click
        Try
            ' When no row is current, or the cell is empty, the exception is swallowed and nothing
            ' is copied.
            Clipboard.SetText(grdHisto.CurrentRow.Cells(0).Value.ToString)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Before the menu opens, each item is enabled from the current state: cut and copy need a
    ''' selection, paste needs text on the clipboard, and undo and redo follow the editor's stacks.
    ''' </summary>
    Private Sub ctxMenu_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxMenu.Opening
        Try
            Me.CouperToolStripMenuItem.Enabled = (txtSpin.SelectedText.Length > 0)
            Me.CopierToolStripMenuItem.Enabled = (txtSpin.SelectedText.Length > 0)
            Me.CollerToolStripMenuItem.Enabled = (Clipboard.ContainsText)

            ' The final separator is hidden when it is the last item, that is when AddVar2Menu has
            ' not added any variable items after it.
            If ctxMenu.Items.IndexOf(Me.sepLast) = (ctxMenu.Items.Count - 1) Then
                Me.sepLast.Visible = False
            Else
                Me.sepLast.Visible = True
            End If

            ' Synonym lookup requires a non-empty selection that Spin.IsSingleText accepts.
            Me.SynonymesToolStripMenuItem.Enabled = (txtSpin.SelectedText.Length > 0 And Spin.IsSingleText(txtSpin.SelectedText))
            Me.ToolStripMenuAnnuler.Enabled = txtSpin.UndoEnabled
            Me.ToolStripMenuRetablir.Enabled = txtSpin.RedoEnabled

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ctxHisto_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxHisto.Opening
        Me.CopierHistoToolStripMenuItem.Enabled = (grdHisto.Rows.Count > 0)
    End Sub

    Private Sub grdHisto_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdHisto.CellDoubleClick
        ' Au double-clic sur une cellule, on affiche l'aperçu complet pour cette variante
        Try
            ' Double-clicking a header gives a row index of -1, and the resulting exception is
            ' swallowed, so no preview opens.
            Dim oForm As New frmApercu(grdHisto.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString())
            oForm.ShowDialog()
            oForm.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SynonymesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SynonymesToolStripMenuItem.Click
        GetSynonymes()
    End Sub

    ''' <summary>
    ''' When the form is first shown, the coloration styles are created from the settings colours
    ''' and the editor is reset: caret at the start, change flag off, undo and style buffers
    ''' cleared, custom language, vertical scrolling only.
    ''' </summary>
    Private Sub frmSpin_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Définition des styles de coloration
        g_AccoladesStyle = New TextStyle(New SolidBrush(My.Settings.Accolades), Nothing, FontStyle.Regular)
        g_PipeStyle = New TextStyle(New SolidBrush(My.Settings.Pipes), Nothing, FontStyle.Regular)
        g_MotsStyle = New TextStyle(New SolidBrush(My.Settings.Variantes), Nothing, FontStyle.Regular)
        g_VariablesStyle = New TextStyle(New SolidBrush(My.Settings.Variables), Nothing, FontStyle.Bold)

        ' Affectation des propriétés au contrôle de spin
        With txtSpin
            .Selection.Start = Place.Empty
            .DoCaretVisible()
            .IsChanged = False
            .ClearUndo()
            .ClearStylesBuffer()
            .Range.ClearStyle(StyleIndex.All)
            .Language = FastColoredTextBoxNS.Language.Custom
            .HorizontalScroll.Visible = False
            .VerticalScroll.Visible = True
        End With

        ' The text is written back over a full selection so that TextChanged fires over the whole
        ' text and SetColoration styles it with the styles that now exist.
        Spin.Texte = txtSpin.Text
        txtSpin.SelectAll()
        txtSpin.SelectedText = Spin.Texte

    End Sub

#End Region

#Region "Gestion des variables"

    ''' <summary>
    ''' Importing replaces the variable grid with a table typed or pasted into frmImport, which is
    ''' pre-filled with the current variables as tab-separated text. The first line is either the
    ''' column titles or, without titles, the first row of values under generated names Var1, Var2
    ''' and so on.
    ''' </summary>
    Private Sub lnkVarImporter_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkVarImporter.LinkClicked

        ' On traduit l'intégralité des variables existantes en texte tabulé utilisable en import
        Dim sContenu As String

        Try

            sContenu = Me.Var2Texte()
            Dim oImp As New frmImport(sContenu)

            If oImp.ShowDialog = Windows.Forms.DialogResult.OK Then

                Dim sTexte() As String              ' tableau des lignes de valeurs
                Dim sLDB As String = ""                ' ligne en cours de traitement
                Dim sSeparateur As String = ""    ' Caractère séparateur (tabulation ou autre)

                ' Choice 0 means tab. For any other choice, the separator is the first character
                ' of the item's text.
                Dim iIdx As Integer = oImp.cboSéparateur.SelectedIndex
                If iIdx = 0 Then
                    sSeparateur = vbTab
                Else
                    sSeparateur = oImp.cboSéparateur.Items(oImp.cboSéparateur.SelectedIndex).ToString.Substring(0, 1)
                End If

                '  Lecture du texte pour affecter les titres de colonnes qui seront les variables
                sTexte = oImp.txtImport.Text.Trim.Split(New String() {vbCrLf, vbCr, vbLf}, StringSplitOptions.None)
                ' Trim removes leading and trailing blank lines before the split, so they do not
                ' become empty rows. Lines are accepted with CRLF, CR or LF endings.
                Dim iNbLignes As Int16 = CShort(sTexte.Count)
                Dim iNbColonnes As Int16
                Dim sCELLULES() As String

                '  Parcourir les lignes de valeurs pour affecter 
                ' colonnes et variables aux cells de la table

                ' Réinitialisation des colonnes s'il y a déjà des données...
                If grdVar.ColumnCount > 0 Then
                    ' Answering No here disposes the dialog and leaves the existing grid
                    ' untouched.
                    If MessageBox.Show("Il existe déjà des variables définies pour ce projet : si vous validez l'import, elles seront perdues !" & vbCrLf & vbCrLf & "Voulez-vous continuer ?", "Des données seront perdues", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        oImp.Dispose()
                        Exit Sub
                    End If
                End If

                grdVar.Columns.Clear()
                grdVar.Rows.Clear()

                For iR As Integer = 1 To iNbLignes
                    sLDB = sTexte(iR - 1)
                    sCELLULES = sLDB.Split(CChar(sSeparateur))

                    If iR = 1 Then
                        ' La première ligne est traitée au cas par cas (variables)
                        iNbColonnes = CShort(Me.NbColonnes(sLDB, sSeparateur))

                        ' Si nous avons défini une ligne de titres, on l'utilise, sinon, automatiquement 
                        '   on nommera les colonnes depuis ["Variable 1" jusqu'à "Variable n"]
                        If oImp.chkPremLigneTitres.Checked Then
                            ' On vient de traiter la ligne de titres : nommage des colonnes
                            For Each sLigneCourante As String In sCELLULES
                                grdVar.Columns.Add(Me.Normaliser(sLigneCourante, grdVar), sLigneCourante)
                            Next
                        Else
                            ' Création du tableau des variables en {Variable 1, Variable 2, etc.} selon le nombre de colonnes dispo
                            For iC As Integer = 1 To iNbColonnes
                                ' Untitled columns get the Name "VarN" and the caption "Variable
                                ' N", so their placeholders are "%%Var1%%", "%%Var2%%" and so on.
                                grdVar.Columns.Add("Var" & iC.ToString, "Variable " & iC.ToString)
                            Next

                            ' On lit dès maintenant la première ligne des valeurs
                            Dim s(iNbColonnes - 1) As String
                            Dim c As Integer = 0
                            For Each sColCour As String In sCELLULES
                                ' On the first line, cells beyond the column count are dropped.
                                If c <= grdVar.ColumnCount - 1 Then
                                    s(c) = sColCour
                                    c += 1
                                Else
                                    Exit For
                                End If
                            Next
                            grdVar.Rows.Add(s)
                        End If
                    Else
                        '  Traitements à effectuer si c'est une ligne de valeur
                        Dim s(iNbColonnes - 1) As String
                        ' Value arrays are sized from the first line's column count. A shorter
                        ' line leaves the trailing cells empty, and a longer one overflows the
                        ' array and ends in the warning in the catch.
                        Dim c As Integer = 0
                        For Each sColCour As String In sCELLULES
                            s(c) = sColCour
                            c += 1
                        Next
                        grdVar.Rows.Add(s)
                    End If
                    ' Passage à la ligne suivante de données
                Next

                ' Nous désactivons le tri sur le grid
                For Each col As DataGridViewColumn In grdVar.Columns
                    ' Sorting is disabled, which keeps the rows in their imported order, the order
                    ' in which cmdSpinVar uses them.
                    col.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    col.SortMode = DataGridViewColumnSortMode.NotSortable
                Next

                ' Sélection par en-tête de ligne, puis ajout des variables au menu contextuel
                grdVar.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
                ' The context menu and autocomplete are refreshed with the new column names.
                AddVar2Menu()
            End If
            oImp.Dispose()

        Catch ex As Exception
            ' An error part-way through leaves the grid with whatever was built before it, and the
            ' button state below is updated from that grid.
            MessageBox.Show("Une erreur est survenue durant l'import des variables : " & ex.Message, "Import non valide", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        ' La génération n'est possible que si des colonnes ont été définies
        cmdSpinVar.Enabled = (grdVar.ColumnCount > 0)

    End Sub

    Private Sub chkVarFichier_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVarFichier.CheckedChanged
        ' On active / désactive la textbox qui définira le nom du fichier final et le bouton parcourir
        Me.txtVarFichier.Enabled = Me.chkVarFichier.Checked
        Me.cmdVarFichier.Enabled = Me.chkVarFichier.Checked
        Me.chkVar1fichier1spin.Enabled = Me.chkVarFichier.Checked        ' Options suivant l'export dans un fichier
    End Sub

    Private Sub cmdVarFichier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVarFichier.Click
        ' On exécute la boîte de dialogue permettant de spécifier le nom du fichier à exporter
        If txtVarFichier.Text.Length > 0 Then sfdVarFichier.FileName = txtVarFichier.Text
        If Me.sfdVarFichier.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.txtVarFichier.Text = sfdVarFichier.FileName
        End If

    End Sub

    ''' <summary>
    ''' Variable-driven generation produces one variant per grid row, excluding the last row. Each
    ''' variant has that row's values substituted for its %%name%% placeholders before the
    ''' similarity check. Results go to the history, and to files only when every row was processed.
    ''' </summary>
    Private Sub cmdSpinVar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpinVar.Click
        'Spin avec génération par variable : lecture des variables, puis affectation automatique, puis génération de tous les résultats
        'Le bouton a été déclenché : on vérifie que le master spin est valide, puis on le spinne
        'vérification que le master spin a été correctement saisi
        If txtSpin.Text.Trim.Length = 0 Or Spin.IsOKToSpin(txtSpin.Text) = False Then
            MessageBox.Show("Votre masterspin n'est pas valide : merci de vérifier votre saisie !", "Génération du spin impossible", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Fewer than two rows means no data row exists beyond the grid's last row, so there is
        ' nothing to substitute.
        If grdVar.RowCount < 2 Then
            MessageBox.Show("Aucune valeur pour vos variables !!!", "Génération impossible", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        Me.UseWaitCursor = True

        ' 1. Vidage de l'historique au besoin avant de commencer la génération
        If Me.chkVarVidage.Checked Then
            Spin.Historique.Clear()
        End If

        ' 2. Génération par variable
        Dim iListeHistoVariable As New List(Of String)

        ' Gestion des indicateurs de temps
        prgVar.Visible = True                       ' Apparition des indicateurs de déroulement
        chkVarVidage.Visible = False
        prgVar.Minimum = 0
        ' The progress maximum equals the number of rows that will be processed, so the bar is
        ' full when the loop ends.
        prgVar.Maximum = grdVar.Rows.Count - 1
        prgVar.Value = 0
        g_ArrêtDemandé = False

        ' Bouton d'arrêt pour permettre à l'utilisateur d'interrompre la génération
        Me.cmdSpinVar.Visible = False
        Me.cmdStopVar.Visible = True
        Me.cmdStopVar.Cursor = Cursors.Arrow
        Me.cmdStopVar.UseWaitCursor = False

        '    - pour chaque ligne de données variables (par rapport au master spin) :
        For l As Integer = 1 To grdVar.Rows.Count - 1

            Application.DoEvents()

            ' Arrêt si l'utilisateur demande une interruption
            If g_ArrêtDemandé = True Then
                Exit For
            End If

            ' Loop index l runs from 1, so l - 1 is the grid row whose values fill the current
            ' variant. For example, l = 1 uses row 0.
            Dim fSimilaritéMax As Single = 0
            Dim sTmp As String = ""

            ' --> Réaffectation du texte dans l'objet de spin
            Spin.SetText(txtSpin.Text)
            ' --> Spin du master spin
            If Me.chkControleSimilaritéHisto.Checked Then

                If Me.chkFiltrageStopWords.Checked Then
                    Spin.StopWords.Clear()
                    Spin.AddStopWordList(txtStopwords.Text)
                End If
                Dim iCompteur As Integer = CInt(Me.nudLimitHisto.Value)
                Do
                    ' Similarity is measured after substitution, so two variants that differ only
                    ' in their variable values still count as similar.
                    sTmp = Spin.Aléatoire("")
                    ' 3. Affectation des variables de la ligne courante sur le spin généré
                    sTmp = Me.SetVariables(sTmp, grdVar, l - 1)

                    ' Vérification de la similarité maximale sur le spin final (avec variables)
                    fSimilaritéMax = Spin.GetMaxSimRateFromHisto(sTmp, Me.chkFiltrageStopWords.Checked)

                    iCompteur -= 1
                    If iCompteur = 0 Then
                        ' On a atteint le nombre d'itérations maxi sans résultat satisfaisant : on demande à l'utilisateur de choisir le résultat ou de continuer...
                        If MessageBox.Show("Le nombre maximal d'itérations avant blocage a été atteint sur un spin : voulez-vous poursuivre la génération ?" & vbCrLf & vbCrLf & "Pour ne plus avoir ce message, augmentez le nombre d'itérations maxi autorisé.", "Nombre d'itérations maxi atteint", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            iCompteur = CInt(Me.nudLimitHisto.Value)
                        Else
                            ' As in the series, this exits the row loop entirely, and the count
                            ' check below then prevents any file export.
                            Exit For
                        End If
                    End If

                Loop Until fSimilaritéMax <= CSng(Me.nudSimAccept.Value)
            Else
                sTmp = Spin.Aléatoire("")

                ' Modification pour prise en compte des variables
                sTmp = Me.SetVariables(sTmp, grdVar, l - 1)
            End If

            ' Accepted variants are added to the history, so later rows are compared against them.
            Spin.Historique.Add(sTmp)
            ' On ajoute à la liste et on augmente la barre de progression
            iListeHistoVariable.Add(sTmp)
            Me.prgVar.Value += 1
            Me.prgVar.Refresh()
        Next

        Me.cmdSpinVar.Visible = True
        Me.cmdStopVar.Visible = False

        ' 4. Export du fichier maître ou éclaté en fonction des options
        Dim bSuccess As Boolean = True
        ' Export requires one result per processed row, which matches the loop bound above.
        If iListeHistoVariable.Count = grdVar.Rows.Count - 1 Then
            ' GESTION DES EXPORTS
            ' Seulement si nous avons bien généré tous les spins, nous nous autorisons à créer les fichiers texte
            If Me.chkVarFichier.Checked AndAlso txtVarFichier.Text.Length > 0 Then
                If chkVar1fichier1spin.Checked Then
                    Try
                        Dim iCpt As Integer = 1
                        For Each sTmp As String In iListeHistoVariable
                            Dim oFlux As New IO.StreamWriter(txtVarFichier.Text.Replace(".txt", iCpt.ToString & ".txt"), False, System.Text.Encoding.GetEncoding(1252))
                            oFlux.Write(sTmp)
                            oFlux.Close()
                            iCpt += 1
                        Next
                    Catch ex As Exception
                        MessageBox.Show("Les fichiers n'ont pas pu être créés correctement, mais vos spins figurent dans l'historique !" & vbCrLf & vbCrLf & ex.ToString, "Création de fichier échouée", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        bSuccess = False
                    End Try
                Else
                    Try
                        Dim oFlux As New IO.StreamWriter(txtVarFichier.Text, False, System.Text.Encoding.GetEncoding(1252))
                        For Each s As String In iListeHistoVariable
                            oFlux.Write(s & vbCrLf & My.Settings.SéparateurDeLignes & vbCrLf)
                        Next
                        oFlux.Close()
                    Catch ex As Exception
                        MessageBox.Show("Le fichier n'a pas pu être créé, mais vos spins figurent dans l'historique !" & vbCrLf & vbCrLf & ex.ToString, "Création de fichier échouée", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        bSuccess = False
                    End Try
                End If
            End If

            If bSuccess Then MessageBox.Show("Génération réussie : vous pouvez retrouver toutes les variantes de votre masterspin dans l'onglet historique.", "Opération terminée !", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If

        ' On cache les champs superfétatoires et le curseur de la souris reprend un aspect classique
        prgVar.Visible = False
        chkVarVidage.Visible = True
        Me.UseWaitCursor = False
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Appending ".txt" when the name does not end with it, in any case, gives the
    ''' one-file-per-spin mode a ".txt" to insert its counter before.
    ''' </summary>
    Private Sub txtFichier_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtFichier.Validating
        If txtFichier.Text.Length > 0 Then
            If Not txtFichier.Text.ToLower.EndsWith(".txt") Then
                txtFichier.Text &= ".txt"
            End If
        End If
    End Sub

    Private Sub txtVarFichier_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtVarFichier.Validating
        If txtVarFichier.Text.Length > 0 Then
            If Not txtVarFichier.Text.ToLower.EndsWith(".txt") Then
                txtVarFichier.Text &= ".txt"
            End If
        End If
    End Sub

    ''' <summary>
    ''' The stop buttons only set the flag, which the running loop reads after its next DoEvents.
    ''' </summary>
    Private Sub cmdStopSérie_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdStopSérie.Click
        g_ArrêtDemandé = True
    End Sub

    Private Sub cmdStopVar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdStopVar.Click
        g_ArrêtDemandé = True
    End Sub


    Private Sub ToolStripMenuRechercher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuRechercher.Click
        txtSpin.ShowFindDialog()
    End Sub

    Private Sub ToolStripMenuRemplacer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuRemplacer.Click
        txtSpin.ShowReplaceDialog()
    End Sub

    Private Sub chkModeSynonyme_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkModeSynonyme.CheckedChanged
        ' The synonym-source option is enabled only in synonym mode, and only when it is visible
        ' at all.
        If Me.chkWord.Visible Then Me.chkWord.Enabled = Me.chkModeSynonyme.Checked
    End Sub


    Private Sub ToolStripMenuAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuAnnuler.Click
        txtSpin.Undo()
    End Sub

    Private Sub ToolStripMenuRetablir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuRetablir.Click
        txtSpin.Redo()
    End Sub

#End Region

#Region "Public"

    ' --------------------------------------------------------------------
    ' Nom: Enregistrer
    ' Type: Function
    ' Visibilité: Public
    ' Rôle: enregistrer le projet
    ' --------------------------------------------------------------------

    Public Function Enregistrer() As Boolean

        ' With a known path, Enregistrer writes directly, building the same cFormatXML as
        ' Sauvegarder. Without a path, it delegates to Sauvegarder and its dialog. It returns True
        ' only after a successful write.
        If sPathProjet.Length > 0 Then

            Dim oFlux As System.IO.Stream
            Dim oXML As New cFormatXML

            With oXML

                .Titre = IIf(txtNom.Text.Trim.Length > 0, txtNom.Text.Trim, "(sans nom)")
                .MasterSpin = txtSpin.Text
                .ControleSimilarité = chkControleSimilaritéHisto.Checked
                .CopieAutoPP = chkCopieAuto.Checked
                .GénérerFichier = chkDansFichier.Checked
                .PathFichier = txtFichier.Text
                .FiltrageStopWords = chkFiltrageStopWords.Checked
                .ListeStopWords = txtStopwords.Text
                .NbVersions = nudNbSpins.Value
                .NbItérations = nudLimitHisto.Value
                .TauxMaxSimilarité = nudSimAccept.Value
                .VidageHistoSérie = chkViderHistoSérie.Checked
                .UnFichierParSpin = chk1Fichier1Spin.Checked

                .VidageHistoVar = chkVarVidage.Checked
                .GénérerFichierVar = chkVarFichier.Checked
                .PathFichierVar = txtVarFichier.Text
                .UnFichierParSpinVar = chkVar1fichier1spin.Checked


                If grdVar.ColumnCount > 0 AndAlso grdVar.RowCount > 1 Then

                    .Variables.Clear()

                    Dim y As Integer = 0, sLigne As String = ""
                    Dim iCol As DataGridViewColumn
                    Dim iRow As DataGridViewRow
                    Dim iCell As DataGridViewCell

                    For Each iCol In grdVar.Columns
                        If y > 0 Then
                            sLigne &= vbTab
                        End If
                        sLigne &= iCol.Name
                        y += 1
                    Next
                    .Variables.Add(sLigne)

                    For Each iRow In grdVar.Rows
                        y = 0
                        sLigne = ""
                        If iRow.Cells(0).Value Is Nothing Then Exit For
                        For Each iCell In iRow.Cells
                            If y > 0 Then
                                sLigne &= vbTab
                            End If
                            sLigne &= CStr(iCell.Value)
                            y += 1
                        Next
                        .Variables.Add(sLigne)
                    Next
                End If

                ' Chargement de l'historique
                For Each sHisto As String In Spin.Historique
                    .Historique.Add(sHisto)
                Next

                .PathProjet = sPathProjet

            End With

            Try

                oFlux = System.IO.File.Create(sPathProjet)

                ' Sérialisation
                Dim oSerialiseur As New SoapFormatter
                oSerialiseur.Serialize(oFlux, oXML)

                ' Fermeture du flux en écriture
                oFlux.Close()
                oFlux.Dispose()

                ' On enregistre le fichier dans la liste des derniers ouverts
                frmSpinning.Add2DerniersFichiers(sPathProjet)
                Return True

            Catch ex As Exception

                Windows.Forms.MessageBox.Show("Une erreur s'est produite lors de la sauvegarde du projet :" & vbCrLf & ex.Message, "Sauvegarde non effectuée", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try

        Else
            ' On doit enregistrer avec un path...
            Return Sauvegarder()
        End If
        Return False

    End Function

    ' --------------------------------------------------------------------
    ' Nom: EnregistrerSous
    ' Type: Sub
    ' Visibilité: Public
    ' Rôle: enregistrer le projet sous...
    ' --------------------------------------------------------------------

    Public Sub EnregistrerSous()
        ' Enregistrer  sous...
        Sauvegarder()
    End Sub

    ''' <summary>
    ''' FindAll escapes the search text so that it matches literally, wraps it in word boundaries
    ''' when whole words are requested, and ignores case unless asked not to. Each match's character
    ''' offsets are converted to editor places. For example, a whole-word search for "chat" does not
    ''' match inside "chats".
    ''' </summary>
    Public Function FindAll(ByVal sTexte As String, ByVal tb As FastColoredTextBox, Optional ByVal bMotEntier As Boolean = False, Optional ByVal bSensibleCasse As Boolean = False) As List(Of Range)

        Dim sTexteRECH As String = Regex.Escape(sTexte)
        Dim iOptions As RegexOptions = CType(IIf(bSensibleCasse, RegexOptions.None, RegexOptions.IgnoreCase), RegexOptions)
        If bMotEntier Then
            sTexteRECH = "\b" & sTexteRECH & "\b"
        End If

        Dim ranges As New List(Of Range)()
        Dim oRegEx As New System.Text.RegularExpressions.Regex(sTexteRECH, iOptions)
        For Each oMatch As Match In oRegEx.Matches(tb.Text)
            ' Each match is turned into a Range spanning from the place of its start offset to the
            ' place of its end offset.
            ranges.Add(New Range(tb, tb.PositionToPlace(oMatch.Index), tb.PositionToPlace(oMatch.Index + oMatch.Length)))
        Next

        Return ranges

    End Function

    ''' --------------------------------------------------------------------
    ''' Nom: Shaker
    ''' Type: Function
    ''' Visibilité: Public
    ''' Rôle: mélanger une liste de valeurs
    ''' --------------------------------------------------------------------
    Public Function Shaker(ByVal oList As List(Of String)) As List(Of String)

        ' Shaker shuffles the list in place and returns the same instance.
        Dim a As Integer = 0
        Dim sTmp As String = ""
        Dim rd As New Random

        ' At each step, item i is swapped with a random item at position i or later. Position 0 is
        ' never touched, so the first value stays first.
        For i As Integer = 1 To oList.Count - 1
            Randomize(rd.Next(100))
            a = rd.Next(i, oList.Count)
            sTmp = oList.Item(a)
            oList.Item(a) = oList.Item(i)
            oList.Item(i) = sTmp
        Next

        Return oList

    End Function

    ''' --------------------------------------------------------------------
    ''' Nom: NbMots
    ''' Type: Function
    ''' Visibilité: Public
    ''' Rôle: retourner le nombre de mots d'une phrase
    ''' --------------------------------------------------------------------
    Public Function NbMots(ByVal sTexte As String) As Integer
        ' Words are the non-empty pieces between spaces and common punctuation. For example,
        ' "Bonjour, le monde !" gives 3, and a hyphenated or apostrophised word counts as one.
        Dim sTab() As String = sTexte.Split(New Char() {" "c, ","c, "."c, ";"c, ":"c, "!"c, "?"c}, StringSplitOptions.RemoveEmptyEntries)
        Return sTab.Length
    End Function

    ''' --------------------------------------------------------------------
    ''' Nom: NbColonnes
    ''' Type: Function
    ''' Visibilité: Public
    ''' Rôle: retourner le nombre de colonnes dans un fichier de données
    ''' --------------------------------------------------------------------
    Public Function NbColonnes(ByVal sLigne As String, ByVal sSéparateur As String) As Integer
        ' The count is the number of separator occurrences plus one. For example, "a;b;c" with ";"
        ' gives 3, and a line with no separator gives 1.
        Dim i As Integer = 0
        Dim j As Integer = -1
        Do
            i += 1
            j = sLigne.IndexOf(sSéparateur, j + 1)
        Loop Until j < 0
        Return i
    End Function

    ''' --------------------------------------------------------------------
    ''' Nom: Normaliser
    ''' Type: Function
    ''' Visibilité: Public
    ''' Rôle: normaliser une chaîne de caractères afin de produire
    '''   un nom de colonne contrôlé
    ''' --------------------------------------------------------------------
    Public Function Normaliser(ByVal sTexte As String, Optional ByVal oGrid As DataGridView = Nothing) As String

        ' Normaliser lowercases the text, turns each listed punctuation character into a hyphen
        ' and collapses runs of hyphens. For example, "Ville Natale" becomes "ville-natale". The
        ' result is used as a column Name and therefore as the placeholder "%%ville-natale%%".
        Dim sChaine As String = sTexte.ToLower
        Dim sCaract As String = " &~#" & """'{([|`_\^@)]=}+°^¨$£¤%*µ,?;.:/!§<>"
        Dim c As Char
        For Each c In sCaract.ToCharArray
            sChaine = sChaine.Replace(c, "-"c)
        Next
        ' Collapsing longer runs first reduces runs of up to five hyphens to one in a single pass.
        ' For example, "a  b" gives "a--b" and then "a-b".
        sChaine = sChaine.Replace("-----", "-").Replace("----", "-").Replace("---", "-").Replace("--", "-")

        ' Gestion des colonnes avec les mêmes noms en cas d'existence d'un gridview de contrôle
        If oGrid IsNot Nothing Then
            Dim sVar As String = sChaine
            Dim iCpt As Integer = 2
            ' When a grid is given, an existing column name gets a numeric suffix starting at 2.
            ' If "nom" exists the result is "nom2", and if that exists too, "nom3", because the
            ' suffix is always appended to the base name.
            Do While oGrid.Columns(sChaine) IsNot Nothing
                sChaine = sVar & iCpt.ToString
                iCpt += 1
            Loop
        End If

        Return sChaine.Replace(vbCrLf, "")

    End Function

    ''' --------------------------------------------------------------------
    ''' Nom: SetVariables
    ''' Type: Function
    ''' Visibilité: Public
    ''' Rôle: utiliser une ligne du grid de variables pour affecter
    '''   les variables au spin : le faire pour une ligne (index)
    '''   et retourner le texte traité
    ''' --------------------------------------------------------------------
    Public Function SetVariables(ByVal sTexte As String, ByVal oGrid As DataGridView, ByVal iIndex As Integer) As String

        ' SetVariables replaces every "%%Name%%" occurrence, for each grid column, with that
        ' column's cell from row iIndex. For example, a column "ville" holding "Lyon" turns
        ' "%%ville%%" into "Lyon".
        Dim sRetour As String = sTexte
        Dim sNom As String

        ' Parcours des variables existantes et affectation des variables
        For y As Integer = 1 To oGrid.ColumnCount
            sNom = oGrid.Columns(y - 1).Name
            ' Line breaks are removed from cell values, and an empty cell converts to an empty
            ' string, so its placeholder simply disappears.
            sRetour = sRetour.Replace("%%" & sNom & "%%", Convert.ToString(oGrid.Rows(iIndex).Cells(y - 1).Value).Replace(vbCrLf, "").Replace(vbLf, ""))
        Next

        Return sRetour

    End Function

    ''' --------------------------------------------------------------------
    ''' Nom: AddVar2Menu
    ''' Type: Sub
    ''' Visibilité: Public
    ''' Rôle: rajouter les variables au menu contextuel venant de la 
    '''   définition de variables ; boucle qui ajoute des variables du 
    '''   type %%variable%% pour chaque colonne de grdVar, puis
    '''   alimente l'autocomplétion de la zone de saisie
    ''' --------------------------------------------------------------------
    Public Sub AddVar2Menu()

        ' D'abord on nettoie le ctxMenu des variables déjà présentes
        If grdVar.ColumnCount > 0 Then

            ' Old variable items are hidden, disabled and stripped of their shortcuts rather than
            ' removed, so their key combinations stay free for the new items built from the
            ' current columns.
            Dim sTabVar As New List(Of String)

            For Each oItem As ToolStripItem In Me.ctxMenu.Items

                ' Items are recognised by a Name beginning with "var", the prefix given to every
                ' item created below.
                If TypeOf (oItem) Is ToolStripMenuItem AndAlso oItem.Name.StartsWith("var") Then
                    oItem.Visible = False
                    oItem.Enabled = False
                    TryCast(oItem, ToolStripMenuItem).ShortcutKeys = Keys.None
                End If

            Next

            For Each c As DataGridViewColumn In grdVar.Columns
                Dim Item As New ToolStripMenuItem
                With Item
                    .Name = "var" & c.Index.ToString
                    .Text = "%%" & c.Name & "%%"
                    ' Shortcuts are numbered from Ctrl+NumPad1 by column index. For example,
                    ' column 0 gets Ctrl+NumPad1 and column 2 gets Ctrl+NumPad3, matching the
                    ' displayed "CTRL + Num" labels.
                    .ShortcutKeys = CType((Keys.Control Or Keys.NumPad1) + c.Index, System.Windows.Forms.Keys)
                    .ShortcutKeyDisplayString = "CTRL + Num" & (c.Index + 1).ToString()
                    AddHandler Item.Click, AddressOf ClickVar
                End With
                ctxMenu.Items.Add(Item)
                sTabVar.Add("%%" & c.Name & "%%")
            Next

            ' Activation de l'autocomplétion
            g_Autocomplete = New AutocompleteMenu(txtSpin, "[%%\w\.]")
            ' The autocomplete list opens after two fragment characters typed in the spin editor,
            ' can be accepted with Tab, and offers exactly the placeholders added to the menu.
            g_Autocomplete.MinFragmentLength = 2
            g_Autocomplete.AllowTabKey = True
            g_Autocomplete.AppearInterval = 50

            g_Autocomplete.Items.SetAutocompleteItems(sTabVar)

        End If

    End Sub

    ''' --------------------------------------------------------------------
    ''' Nom: Var2Texte
    ''' Type: String
    ''' Visibilité: Public
    ''' Rôle: transformer les variables du grid en texte tabulé
    '''   (ligne de titres puis lignes de valeurs), afin de permettre
    '''   leur réimport
    ''' --------------------------------------------------------------------
    Public Function Var2Texte() As String

        ' Var2Texte produces the same layout as the saved Variables entries, joined with CRLF: a
        ' header line of column Names, then one tab-separated line per row up to the first row
        ' whose first cell is empty. It returns an empty string when the grid has no columns or
        ' only one row.
        Dim sRetour As String = ""

        ' On traduit l'intégralité des variables existantes en texte tabulé utilisable en import
        If grdVar.ColumnCount > 0 AndAlso grdVar.RowCount > 1 Then
            Dim y As Integer = 0, sLigne As String = ""
            For Each iCol As DataGridViewColumn In grdVar.Columns
                If y > 0 Then
                    sLigne &= vbTab
                End If
                sLigne &= iCol.Name
                y += 1
            Next
            sRetour = sLigne
            For Each iRow As DataGridViewRow In grdVar.Rows
                y = 0
                sLigne = ""
                If iRow.Cells(0).Value Is Nothing Then Exit For
                For Each iCell As DataGridViewCell In iRow.Cells
                    If y > 0 Then
                        sLigne &= vbTab
                    End If
                    sLigne &= CStr(iCell.Value)
                    y += 1
                Next
                sRetour &= vbCrLf & sLigne
            Next
        End If

        Return sRetour

    End Function

    ''' --------------------------------------------------------------------
    ''' Nom: GetSynonymes
    ''' Type: sub
    ''' Visibilité: Public
    ''' Rôle: Menu contextuel pour la gestion des synonymes
    ''' --------------------------------------------------------------------
    Public Sub GetSynonymes()

        ' GetSynonymes opens the synonym dialog for the selected word and rewrites the master spin
        ' with a "{a|b|c}" group, either at the selection or at every occurrence. Every exception
        ' is swallowed, so a failed lookup leaves the text as it was.
        Try
            ' Génération de la liste des synonymes
            Dim frmListe As frmSynonymes
            Dim iTop, iLeft As Integer
            ' The dialog is placed just below and to the left of the mouse pointer.
            iTop = MousePosition.Y + 5
            iLeft = MousePosition.X - 100
            frmListe = New frmSynonymes(Me.txtSpin.SelectedText, WORD_INSTALLED And Me.chkWord.Checked)
            frmListe.Top = iTop
            frmListe.Left = iLeft
            frmListe.ShowDialog()
            If frmListe.DialogResult = Windows.Forms.DialogResult.OK Then
                ' Gestion des remplacements sur le master spin
                Dim sTmp As String = frmListe.Synonymes(0)    ' Valeur par défaut (première valeur de la liste)
                ' Without the "all occurrences" option, the selection is replaced once, and only
                ' when at least two synonyms were returned.
                If frmListe.chkTous.Checked = False Then
                    Dim sTexte As String = "{"
                    Dim iCpt As Integer = 0
                    ' Each synonym is followed by a pipe, and the last one by a closing brace. For
                    ' example, "grand", "vaste" and "immense" become "{grand|vaste|immense}".
                    If frmListe.Synonymes.Count > 1 Then
                        For Each sSyn As String In frmListe.Synonymes
                            iCpt += 1
                            sTexte &= sSyn & CType(IIf(iCpt = frmListe.Synonymes.Count, "}", "|"), String)
                        Next
                        Me.txtSpin.SelectedText = sTexte
                    End If
                Else
                    ' Remplacement de toutes les occurrences
                    ' Ici, attention où la chaîne recherchée est partie prenante d'autres mots... L'automatisation imposée peut amener 
                    ' à des corrections manuelles pour rétablir le sens
                    ' Récupération des occurrences dans une liste de Range

                    Dim ranges As List(Of Range) = Me.FindAll(txtSpin.SelectedText, Me.txtSpin, frmListe.chkEntier.Checked, False)
                    ' Occurrences are replaced from the last to the first, so each replacement
                    ' leaves the positions of the ones still to be replaced unchanged.
                    ranges.Reverse()

                    For Each rng As Range In ranges
                        ' On sélectionne l'occurrence à remplacer
                        Me.txtSpin.SelectionStart = txtSpin.PlaceToPosition(rng.Start)
                        Me.txtSpin.SelectionLength = rng.Text.Length

                        ' In scatter mode, each occurrence gets the first synonym plus nudNbDisp -
                        ' 1 others drawn at random. A candidate is redrawn while it already
                        ' appears as a substring of the group. For example, with 3 the result is
                        ' "{first|x|y}".
                        If frmListe.chkDisperser.Checked Then
                            Dim sTexte As String = "{" & sTmp & "|"
                            Dim rd As New Random
                            Dim oList As New List(Of String)
                            Dim sSyn As String
                            oList = frmListe.Synonymes
                            For iCpt As Integer = 1 To Convert.ToInt32(frmListe.nudNbDisp.Value - 1)
                                Do
                                    oList = Me.Shaker(oList)
                                    ' The random index is drawn from 1 up to Count - 2, so neither
                                    ' the first nor the last position of the shuffled list is
                                    ' picked here.
                                    sSyn = oList(rd.Next(1, oList.Count - 1))
                                Loop While sTexte.Contains(sSyn)
                                sTexte &= sSyn & IIf(iCpt = Convert.ToInt32(frmListe.nudNbDisp.Value - 1), "}", "|")
                            Next
                            Me.txtSpin.SelectedText = sTexte
                        Else
                            Dim sTexte As String = "{"
                            Dim iCpt As Integer = 0
                            If frmListe.Synonymes.Count > 1 Then
                                For Each sSyn As String In frmListe.Synonymes
                                    iCpt += 1
                                    sTexte &= sSyn & CType(IIf(iCpt = frmListe.Synonymes.Count, "}", "|"), String)
                                Next
                                Me.txtSpin.SelectedText = sTexte
                            End If
                        End If
                    Next

                End If

            End If
            ' The selection is collapsed so that the text selected by the double-click expansion
            ' does not remain highlighted.
            Me.txtSpin.SelectionLength = 0     '  On desélectionne toutes les valeurs sélectionnées via le doubleClick de gestion de synonymes
            frmListe.Dispose()
        Catch ex As Exception
            ' On intercepte rien du tout
        End Try


    End Sub

#End Region

    ''' <summary>
    ''' cFormatXML is the serialized project record that Charger, Sauvegarder and Enregistrer map to
    ''' and from the controls. IsFluxProjet accepts only this type and ArrayList in CLR namespaces,
    ''' so a new field whose type the SOAP formatter writes in any other CLR namespace would make
    ''' saved projects fail to load.
    ''' </summary>
    <Serializable()> _
    Public Class cFormatXML
        Public PathProjet, Titre, MasterSpin As String
        Public CopieAutoPP As Boolean
        ''' <summary>
        ''' The counts are stored as Int16, so values from the numeric inputs are narrowed when
        ''' saving and widened again when loading.
        ''' </summary>
        Public NbVersions As Int16
        Public GénérerFichier As Boolean
        Public PathFichier As String
        Public ControleSimilarité, FiltrageStopWords As Boolean
        Public ListeStopWords As String
        Public TauxMaxSimilarité As Double
        Public NbItérations As Int16
        Public VidageHistoSérie As Boolean
        Public UnFichierParSpin As Boolean
        Public VidageHistoVar As Boolean
        Public GénérerFichierVar As Boolean
        Public PathFichierVar As String
        Public UnFichierParSpinVar As Boolean
        ''' <summary>
        ''' The history holds one string per generated variant, in the order they were produced.
        ''' </summary>
        Public Historique As New ArrayList
        ''' <summary>
        ''' Variables holds strings: index 0 is the tab-separated list of column names, and each
        ''' later entry is one tab-separated row of values.
        ''' </summary>
        Public Variables As New ArrayList
    End Class

End Class
