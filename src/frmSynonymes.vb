Public Class frmSynonymes

    ' Ce que OK rend à frmSpin.GetSynonymes : le mot lui-même d'abord, puis les synonymes gardés
    Public Synonymes As New List(Of String)

    Private sMot As String

    Public Sub New(ByVal sMot As String, ByVal bWord As Boolean)
        Me.InitializeComponent()
        Me.sMot = sMot

        If bWord Then
            Try
                ChargerDepuisWord()
            Catch ex As Exception
                ' Word injoignable : on se rabat sur le dictionnaire livré avec le programme
                bWord = False
            End Try
        End If
        If Not bWord Then ChargerDepuisDictionnaire()

        If lstSynonymes.Items.Count > 0 Then
            lblMot.Text = "Synonymes de « " & sMot.Trim & " » : décochez ceux à écarter."
        Else
            lblMot.Text = "Aucun synonyme trouvé pour « " & sMot.Trim & " »."
            chkTous.Enabled = False
        End If
        Actualiser()
        nudNbDisp.Value = nudNbDisp.Maximum
    End Sub

    ''' --------------------------------------------------------------------
    ''' Nom: ChargerDepuisDictionnaire
    ''' Rôle: lire synonymes.txt (à côté de l'exécutable, Windows-1252), une ligne par mot :
    '''       le mot puis ses synonymes, séparés par des points-virgules.
    '''       Dossier de base de l'application : celui de l'exécutable (comme Application.StartupPath),
    '''       et celui des tests quand un hôte de test situé ailleurs les exécute.
    ''' --------------------------------------------------------------------
    Private Sub ChargerDepuisDictionnaire()
        Try
            Dim sr As New System.IO.StreamReader(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "synonymes.txt"), System.Text.Encoding.GetEncoding(1252))
            Do While sr.Peek() >= 0
                Dim sChamps() As String = sr.ReadLine().Split(";"c)
                If String.Equals(sChamps(0).Trim, sMot.Trim, StringComparison.OrdinalIgnoreCase) Then
                    For i As Integer = 1 To sChamps.Length - 1
                        Ajouter(sChamps(i))
                    Next
                End If
            Loop
            sr.Close()
            sr.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    ''' --------------------------------------------------------------------
    ''' Nom: ChargerDepuisWord
    ''' Rôle: interroger le dictionnaire des synonymes de Word (liaison tardive, pas de référence COM)
    ''' --------------------------------------------------------------------
    Private Sub ChargerDepuisWord()
        Dim oWord As Object = CreateObject("Word.Application")
        Try
            Dim oInfo As Object = oWord.SynonymInfo(sMot.Trim, 1036)    ' 1036 : wdFrench
            For i As Integer = 1 To CInt(oInfo.MeaningCount)
                For Each oSyn As Object In CType(oInfo.SynonymList(i), Array)
                    Ajouter(CStr(oSyn))
                Next
            Next
        Finally
            oWord.Quit(0)    ' 0 : wdDoNotSaveChanges
        End Try
    End Sub

    ' Ajoute un synonyme coché, sans doublon ni le mot lui-même
    Private Sub Ajouter(ByVal sSyn As String)
        sSyn = sSyn.Trim
        If sSyn.Length = 0 OrElse String.Equals(sSyn, sMot.Trim, StringComparison.OrdinalIgnoreCase) Then Exit Sub
        For Each sDeja As String In lstSynonymes.Items
            If String.Equals(sDeja, sSyn, StringComparison.OrdinalIgnoreCase) Then Exit Sub
        Next
        lstSynonymes.Items.Add(sSyn, True)
    End Sub

    ' Synonymes cochés ; pendant ItemCheck, l'état à venir de l'élément qui change
    Private Function Gardés(Optional ByVal e As ItemCheckEventArgs = Nothing) As List(Of String)
        Dim oListe As New List(Of String)
        For i As Integer = 0 To lstSynonymes.Items.Count - 1
            Dim bCoché As Boolean = lstSynonymes.GetItemChecked(i)
            If e IsNot Nothing AndAlso e.Index = i Then bCoché = (e.NewValue = CheckState.Checked)
            If bCoché Then oListe.Add(CStr(lstSynonymes.Items(i)))
        Next
        Return oListe
    End Function

    ''' --------------------------------------------------------------------
    ''' Nom: Actualiser
    ''' Rôle: options disponibles et bornes de nudNbDisp.
    ''' En dispersion, GetSynonymes tire nudNbDisp - 1 synonymes jusqu'à en trouver un qui ne figure
    ''' pas déjà (comme sous-chaîne) dans "{mot|choix...|". Un synonyme contenu dans le mot ou dans un
    ''' autre synonyme gardé peut se trouver bloqué ; chacun des autres ne bloque que lui-même. Leur
    ''' nombre borne donc le tirage : nudNbDisp - 1 ne le dépasse pas, et la boucle finit toujours.
    ''' --------------------------------------------------------------------
    Private Sub Actualiser(Optional ByVal e As ItemCheckEventArgs = Nothing)
        Dim oGardés As List(Of String) = Gardés(e)
        Dim iLibres As Integer = 0
        For Each sSyn As String In oGardés
            Dim bLibre As Boolean = Not sMot.Contains(sSyn)
            For Each sAutre As String In oGardés
                If sAutre <> sSyn AndAlso sAutre.Contains(sSyn) Then bLibre = False
            Next
            If bLibre Then iLibres += 1
        Next
        If iLibres = 0 Then chkDisperser.Checked = False
        chkEntier.Enabled = chkTous.Checked
        chkDisperser.Enabled = chkTous.Checked And iLibres > 0
        nudNbDisp.Enabled = chkDisperser.Enabled And chkDisperser.Checked
        lblNbDisp.Enabled = nudNbDisp.Enabled
        nudNbDisp.Maximum = Math.Max(2, iLibres + 1)    ' le mot + les synonymes tirés
    End Sub

    Private Sub chkTous_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTous.CheckedChanged, chkDisperser.CheckedChanged
        Actualiser()
    End Sub

    Private Sub lstSynonymes_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lstSynonymes.ItemCheck
        Actualiser(e)
    End Sub

    Private Sub frmSynonymes_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Synonymes = New List(Of String)
        Synonymes.Add(sMot)
        If Me.DialogResult = Windows.Forms.DialogResult.OK Then Synonymes.AddRange(Gardés())
    End Sub

End Class
