''' <summary>
''' Export options dialog that seeds character-count and word-count bounds into up-down controls and
''' lets the user choose one filter and an output file. The two filter checkboxes are mutually
''' exclusive and each enables only its own min/max pair. The file checkbox enables the path box,
''' browse button and per-file option, and validation appends ".txt" to the path. Neither button
''' reads the controls; both only close the form.
''' </summary>
Public Class frmExport

    ''' <summary>
    ''' Constructeur
    ''' </summary>
    Public Sub New(ByVal MinCar As Integer, ByVal MaxCar As Integer, ByVal MinMots As Integer, ByVal MaxMots As Integer)

        InitializeComponent()

        ' Bounds depends on min value of controls
        nudMinCar.Minimum = MinCar
        ' Minimum is set before Value so the assigned value falls inside the control's range.
        nudMinCar.Value = MinCar

        ' Adjust bounds
        nudMinCar.Maximum = IIf(MaxCar - MinCar > 1, MaxCar - 1, MaxCar)
        ' When the bounds differ by more than one, the min control stops one below MaxCar and the
        ' max control starts one above MinCar; e.g. MinCar=3, MaxCar=10 gives 3..9 and 4..10,
        ' while MinCar=3, MaxCar=4 gives 3..4 for both.
        nudMaxCar.Maximum = MaxCar
        ' Value is assigned after Maximum so MaxCar is within range.
        nudMaxCar.Value = MaxCar
        ' Bounds depends on max value of controls
        nudMaxCar.Minimum = IIf(MaxCar - MinCar > 1, MinCar + 1, MinCar)

        ' Bounds depends on min value of controls
        nudMinMots.Minimum = MinMots
        nudMinMots.Value = MinMots
        ' Adjust bounds
        nudMinMots.Maximum = IIf(MaxMots - MinMots > 1, MaxMots - 1, MaxMots)
        ' Word bounds follow the same one-step-gap rule as the character bounds.
        nudMaxMots.Maximum = MaxMots
        nudMaxMots.Value = MaxMots
        ' Bounds depends on max value of controls
        nudMaxMots.Minimum = IIf(MaxMots - MinMots > 1, MinMots + 1, MinMots)

    End Sub

    '*******************************************************************************
    'Nom ............. : chkFiltreCar_CheckedChanged
    'Description...... : [en] Enables or disables min/max car UpDownButton
    '*******************************************************************************
    Private Sub chkFiltreCar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFiltreCar.CheckedChanged
        ' Checking this box unchecks the word filter, whose handler then disables its controls;
        ' unchecking leaves the word filter off.
        If chkFiltreCar.Checked Then
            chkFiltreMots.Checked = False
        End If
        nudMinCar.Enabled = chkFiltreCar.Checked
        nudMaxCar.Enabled = chkFiltreCar.Checked
    End Sub

    '*******************************************************************************
    'Nom ............. : chkFiltreMots_CheckedChanged
    'Description...... : [en] Enables or disables min/max words UpDownButton
    '*******************************************************************************
    Private Sub chkFiltreMots_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFiltreMots.CheckedChanged
        If chkFiltreMots.Checked Then
            chkFiltreCar.Checked = False
        End If
        nudMinMots.Enabled = chkFiltreMots.Checked
        nudMaxMots.Enabled = chkFiltreMots.Checked
    End Sub

    Private Sub chkFichier_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDansFichier.CheckedChanged
        ' All three file controls share the checkbox state.
        txtFichier.Enabled = chkDansFichier.Checked
        cmdFichier.Enabled = chkDansFichier.Checked
        chk1fichier1spin.Enabled = chkDansFichier.Checked
    End Sub

    Private Sub cmdExporter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExporter.Click
        Me.Close()
    End Sub

    Private Sub cmdAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnuler.Click
        Me.Close()
    End Sub

    Private Sub cmdFichier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFichier.Click
        ' An existing path pre-fills the save dialog.
        If txtFichier.Text.Length > 0 Then
            sfdFichier.FileName = txtFichier.Text
        End If
        ' Only OK replaces the path; cancelling keeps the current text.
        If sfdFichier.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtFichier.Text = sfdFichier.FileName
        End If
    End Sub

    Private Sub txtFichier_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtFichier.Validating
        ' The extension test ignores case, so "out" becomes "out.txt" and "OUT.TXT" stays; empty
        ' text is left empty.
        If txtFichier.Text.Length > 0 AndAlso Not txtFichier.Text.ToLower.EndsWith(".txt") Then
            txtFichier.Text &= ".txt"
        End If
    End Sub

End Class
