''' <summary>
''' Builds the main window the way the VB application framework does, calling the non-public
''' OnCreateMainForm by reflection and reading MainForm, which must be a frmSpinning. With the
''' first-use screen on, showing it must open that one modal screen, and the title carries the first
''' five characters of the product version.
''' </summary>
Public Class DemarrageTests

    <Fact>
    Public Sub LaFenetrePrincipaleMontreSonTitreEtLEcranDePremiereUtilisation()
        ' AutoCheck "0" keeps the update check from opening its own window while the test runs.
        SaveSetting("briveLia", "Updates", "AutoCheck", "0")
        Global.BriveLia.My.MySettings.Default.EcranDémarrage = True
        Dim appli As New Global.BriveLia.My.MyApplication()
        Dim creer = GetType(Global.BriveLia.My.MyApplication).GetMethod("OnCreateMainForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        creer.Invoke(appli, Nothing)
        Dim principale = CType(GetType(Global.BriveLia.My.MyApplication).GetProperty("MainForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(appli), Form)
        Assert.IsType(Of frmSpinning)(principale)
        Dim titres = Modaux(Sub() principale.Show())
        Assert.Equal("briveLia " & Application.ProductVersion.Substring(0, 5) & " - Outil de spinning", principale.Text)
        Assert.Equal({"À lire avant première utilisation..."}, titres)
        principale.Close()
    End Sub

End Class
