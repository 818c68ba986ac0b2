Public Class SynonymesTests

    ' Double-clicks the first sMot of the master text, as the box receives a user's double-click (down, up, double, up).
    Private Shared Sub DoubleCliquer(f As frmSpin, sMot As String)
        Dim p As Point = f.txtSpin.GetPositionFromCharIndex(f.txtSpin.Text.IndexOf(sMot) + 1)
        Dim wndProc = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each m As Integer In {&H201, &H202, &H203, &H202}
            wndProc.Invoke(f.txtSpin, {Message.Create(f.txtSpin.Handle, m, New IntPtr(If(m = &H202, 0, 1)), New IntPtr((p.Y + 3) << 16 Or (p.X + 2)))})
        Next
    End Sub

    ' Takes the first sMot of the master text by a double-click, runs "Synonymes..." and answers frmSynonymes with repondre.
    Private Shared Sub Synonymes(f As frmSpin, sMot As String, repondre As Func(Of frmSynonymes, DialogResult))
        DoubleCliquer(f, sMot)
        Assert.Equal({"Synonymes"}, Modaux(Sub() f.SynonymesToolStripMenuItem.PerformClick(), Function(d) repondre(CType(d, frmSynonymes))))
    End Sub

    ' Unticks every offered synonym but the first two, which it returns in gardes.
    Private Shared Function GarderDeux(d As frmSynonymes, gardes As List(Of String)) As DialogResult
        For i As Integer = 0 To d.lstSynonymes.Items.Count - 1
            d.lstSynonymes.SetItemChecked(i, i < 2)
            If i < 2 Then gardes.Add(CStr(d.lstSynonymes.Items(i)))
        Next
        Return DialogResult.OK
    End Function

    <Fact>
    Public Sub UnMotDevientLeGroupeDeSesSynonymesGardes()
        Dim f As New frmSpin("")
        f.Show()
        Const TEXTE As String = "Une maison et la Maison, maisonnette."
        f.txtSpin.Text = TEXTE
        Dim g As New List(Of String)
        Synonymes(f, "maison", Function(d) GarderDeux(d, g))
        Assert.Contains("demeure", g)
        Assert.Equal("Une {maison|" & g(0) & "|" & g(1) & "} et la Maison, maisonnette.", f.txtSpin.Text)

        ' Every occurrence, in any case, whole words only.
        f.txtSpin.Text = TEXTE
        g.Clear()
        Synonymes(f, "maison", Function(d)
                                   d.chkTous.Checked = True
                                   d.chkEntier.Checked = True
                                   Return GarderDeux(d, g)
                               End Function)
        Dim groupe As String = "{maison|" & g(0) & "|" & g(1) & "}"
        Assert.Equal("Une " & groupe & " et la " & groupe & ", maisonnette.", f.txtSpin.Text)

        ' Spreading: at most the word plus the kept synonyms per occurrence, so the drawing ends.
        f.txtSpin.Text = TEXTE
        g.Clear()
        Synonymes(f, "maison", Function(d)
                                   d.chkTous.Checked = True
                                   d.chkDisperser.Checked = True
                                   GarderDeux(d, g)
                                   If d.nudNbDisp.Maximum <> 3 Then Return DialogResult.Cancel
                                   d.nudNbDisp.Value = 3
                                   Return DialogResult.OK
                               End Function)
        Dim disperse As String = String.Format("\{{maison\|({0}\|{1}|{1}\|{0})\}}", g(0), g(1))
        Assert.Matches("^Une " & disperse & " et la " & disperse & ", " & disperse & "nette\.$", f.txtSpin.Text)

        ' A word missing from the dictionary: nothing offered, text left as it was.
        f.txtSpin.Text = TEXTE
        Dim offerts As Integer = -1, message As String = ""
        Synonymes(f, "Une", Function(d)
                                offerts = d.lstSynonymes.Items.Count
                                message = d.lblMot.Text
                                Return DialogResult.OK
                            End Function)
        Assert.Equal(0, offerts)
        Assert.StartsWith("Aucun synonyme", message)
        Assert.Equal(TEXTE, f.txtSpin.Text)

        ' The assistant: a double-click on a word before a full stop opens its synonyms at once.
        f.txtSpin.Text = "la maison."
        f.chkModeSynonyme.Checked = True
        g.Clear()
        Assert.Equal({"Synonymes"}, Modaux(Sub() DoubleCliquer(f, "maison"), Function(d) GarderDeux(CType(d, frmSynonymes), g)))
        Assert.Equal("la {maison|" & g(0) & "|" & g(1) & "}.", f.txtSpin.Text)
        Modaux(Sub() f.Close(), DialogResult.No)
    End Sub

End Class
