''' <summary>
''' Shows an about box whose title carries the application's product version; a button closes it,
''' and clicking the link label opens its text through the shell, with a message box naming the site
''' if that fails.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub New()
        ' Cet appel est nécessaire au concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        lblTitre.Text = "briveLia version " & Application.ProductVersion.Substring(0, 5)
    End Sub

    Private Sub cmdFermer_Click(sender As System.Object, e As System.EventArgs) Handles cmdFermer.Click
        Me.Close()
    End Sub

    Private Sub lnkURL_Click(sender As System.Object, e As System.EventArgs) Handles lnkURL.Click
        Try
            System.Diagnostics.Process.Start(lnkURL.Text)
        Catch ex As Exception
            MsgBox("Une erreur s'est produit ! Vous pouvez visiter dans votre navigateur préféré le site http://www.solrano.com", MsgBoxStyle.Exclamation, "Navigation impossible")
        End Try
    End Sub

End Class
