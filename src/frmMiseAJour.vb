''' <summary>
''' Displays the constructor's text with clickable links, which open through the shell, and ties a
''' checkbox to the stored AutoCheck setting.
''' </summary>
Public Class frmMiseAJour

    Private Sub cmdFermer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFermer.Click
        Me.Close()
    End Sub

    Private Sub txtMAJ_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkClickedEventArgs) Handles txtMAJ.LinkClicked
        System.Diagnostics.Process.Start(e.LinkText)
    End Sub

    Private Sub frmMiseAJour_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub New(sTexte As String)

        ' Cet appel est requis par le concepteur.
        Me.InitializeComponent()

        txtMAJ.Text = sTexte
        ' A missing value defaults to "1", so the box starts checked; if this changes Checked, the
        ' CheckedChanged handler runs and writes the same value back.
        chkRappel.Checked = GetSetting("briveLia", "Updates", "AutoCheck", "1") = "1"

    End Sub

    Private Sub chkRappel_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkRappel.CheckedChanged
        ' The flag is stored as "1" or "0" text, the form the constructor compares against.
        SaveSetting("briveLia", "Updates", "AutoCheck", IIf(chkRappel.Checked, "1", "0"))
    End Sub
End Class
