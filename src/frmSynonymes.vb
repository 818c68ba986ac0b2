' SKELETON: compiles; the real form is being written.
Public Class frmSynonymes
    Inherits System.Windows.Forms.Form
    Public Synonymes As New List(Of String)
    Friend chkTous As New CheckBox, chkEntier As New CheckBox, chkDisperser As New CheckBox
    Friend nudNbDisp As New NumericUpDown
    Public Sub New(ByVal sMot As String, ByVal bWord As Boolean)
        Synonymes.Add(sMot)
    End Sub
End Class
