' Information screen that loads changelog.txt from the application folder into a link-aware text
' box and opens clicked links through the shell; a checkbox turns off the screen's display through
' a saved setting.
Imports System.IO
Imports System.Text

Public Class frmPremiereUtilisation
    Private Sub cmdFermer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFermer.Click
        Me.Close()
    End Sub

    Private Sub chkNePlusAfficher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNePlusAfficher.CheckedChanged
        ' The setting is the inverse of the checkbox, so ticking it stores False, and it is saved
        ' on every change.
        My.Settings.EcranDémarrage = Not chkNePlusAfficher.Checked
        My.Settings.Save()
    End Sub

    Public Sub New()
        Me.InitializeComponent()
        Try
            ' The file is decoded as Windows code page 1252, so accented characters show correctly
            ' only if it was written in that encoding.
            Dim sr As New StreamReader(Application.StartupPath & "\changelog.txt", Encoding.GetEncoding(1252))
            txtInfo.Text = sr.ReadToEnd
            sr.Close()
            sr.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmPremiereUtilisation_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub txtInfo_LinkClicked(sender As Object, e As System.Windows.Forms.LinkClickedEventArgs) Handles txtInfo.LinkClicked
        System.Diagnostics.Process.Start(e.LinkText)
    End Sub

    Private Sub txtInfo_TextChanged(sender As Object, e As System.EventArgs) Handles txtInfo.TextChanged

    End Sub
End Class
