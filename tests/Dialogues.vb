' Test helper: runs an action and answers every modal window (MessageBox, ShowDialog) that opens
' meanwhile, so that no test hangs on one.
Friend Module Dialogues

    ''' <summary>Runs action; each new modal window is recorded by its caption, handed to gerer (which may fill it) and closed with what gerer returns.</summary>
    Function Modaux(action As Action, gerer As Func(Of Form, DialogResult)) As List(Of String)
        Dim titres As New List(Of String), vus As New HashSet(Of Form)
        Dim minuterie As New Timer With {.Interval = 50}
        AddHandler minuterie.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If f.Modal AndAlso vus.Add(f) Then
                        titres.Add(f.Text)
                        f.DialogResult = gerer(f)
                    End If
                Next
            End Sub
        minuterie.Start()
        Try
            action()
            Application.DoEvents()
        Finally
            minuterie.Dispose()
        End Try
        Return titres
    End Function

    Function Modaux(action As Action, Optional reponse As DialogResult = DialogResult.OK) As List(Of String)
        Return Modaux(action, Function(f) reponse)
    End Function

End Module
