Imports SytaTia

''' <summary>
''' The activation dialog refuses the licence: a wrong code and Cancel both end the program
''' without activating it. No correct code is ever entered.
''' </summary>
Public Class AnmeldungTests

    <Fact>
    Public Sub FalscherCodeWirdAbgelehntUndBeendetDasProgramm()
        ' The main window stands for the program's open forms; it also starts the closing of
        ' message boxes.
        Dim hauptfenster = ErstelleProjektMaske()
        Dim einstellungen = Global.SytaTia.My.MySettings.Default
        Dim seriennummer = einstellungen.SerialNumber
        Dim dialog As New Anmeldung
        ' cfg is read late-bound, so the tests need no reference to System.Configuration.
        Dim benutzerdatei As String = GetType(Anmeldung).GetField("cfg").GetValue(dialog).FilePath
        Dim dateiVorher = IO.File.Exists(benutzerdatei)
        Dim geschriebenVorher = If(dateiVorher, IO.File.GetLastWriteTimeUtc(benutzerdatei), Date.MinValue)
        Try
            dialog.Show()
            dialog.TextBoxAnmeldung2.Text = "0000-0000-FALSCH"
            Klicken(dialog, "OK_Button_Click")

            Assert.Equal({"The activation code is incorrect!"}, Meldungen)
            Assert.True(String.IsNullOrEmpty(seriennummer))
            Assert.Equal(seriennummer, einstellungen.SerialNumber)
            Assert.Equal(dateiVorher, IO.File.Exists(benutzerdatei))
            If dateiVorher Then Assert.Equal(geschriebenVorher, IO.File.GetLastWriteTimeUtc(benutzerdatei))
            Assert.True(dialog.IsDisposed)
            Assert.True(hauptfenster.IsDisposed)
            Assert.Empty(Application.OpenForms)
        Finally
            ' The dialog put the wrong code into the settings in memory; nothing was saved, so
            ' reloading them drops it.
            einstellungen.Reload()
        End Try
    End Sub

    <Fact>
    Public Sub AbbrechenBeendetDasProgramm()
        Dim hauptfenster = ErstelleProjektMaske()
        Dim dialog As New Anmeldung
        dialog.Show()
        Klicken(dialog, "Cancel_Button_Click")

        Assert.Empty(Meldungen)
        Assert.True(dialog.IsDisposed)
        Assert.True(hauptfenster.IsDisposed)
        Assert.Empty(Application.OpenForms)
    End Sub

End Class
