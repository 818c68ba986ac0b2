''' <summary>
''' Dialog that holds text to import, prefilled from the constructor argument when one is given,
''' with the separator list starting on its first entry; the import button just closes the form.
''' </summary>
Public Class frmImport

    Private Sub frmImport_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub New(Optional ByVal sTexte As String = "")
        Me.InitializeComponent()
        cboSéparateur.SelectedIndex = 0
        If sTexte.Length > 0 Then
            txtImport.Text = sTexte
        End If
    End Sub

    Private Sub cmdImport_Click(sender As System.Object, e As System.EventArgs) Handles cmdImport.Click
        Me.Close()
    End Sub

    Private Sub txtImport_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtImport.TextChanged
        ' Text made only of spaces or line breaks counts as empty and keeps the import button
        ' disabled.
        cmdImport.Enabled = txtImport.Text.Trim().Length > 0
    End Sub
End Class
