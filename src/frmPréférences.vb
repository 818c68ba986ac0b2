''' <summary>
''' Edits every application setting through a property grid bound to My.Settings; edits change the
''' settings object directly and are saved when the close button is clicked.
''' </summary>
Public Class frmPréférences

    Private Sub cmdValider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Public Sub New()

        ' Cet appel est requis par le concepteur.
        Me.InitializeComponent()

        pgPref.SelectedObject = My.Settings

    End Sub

    Private Sub cmdFermer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFermer.Click
        My.Settings.Save()
        Me.Close()
    End Sub
End Class
