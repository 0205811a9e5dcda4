Public Class CommonInfoIntradocTests
    Private ReadOnly db As New SqlDatabase(ConnectionString)

    <Fact>
    Public Sub MessageIsTheStoredTextElseTheDefault()
        Execute("REPLACE INTO PortalTopMessage VALUES ('000', 'Mod', 'Type', 'Code', 'FR', 'Bonjour')")
        Execute("DELETE FROM PortalTopMessage WHERE msg_Module = 'Mod' AND msg_Lg = 'EN'")
        Assert.Equal("Bonjour", CommonInfoIntradoc.TopMessageV2(db, "Mod", "Type", "Code", "FR", "Hello"))
        Assert.Equal("Hello", CommonInfoIntradoc.TopMessageV2(db, "Mod", "Type", "Code", "EN", "Hello"))
    End Sub

    <Fact>
    Public Sub FailingDatabaseShowsABoxAndGivesErrorHello()
        Dim refused As New SqlDatabase(New MySqlConnectionStringBuilder(ConnectionString) With {.Password = "wrong"}.ConnectionString)
        Dim boxShown = False
        WhenShown("MessageBoxForm", Sub(box)
                                        boxShown = True
                                        box.Close()
                                    End Sub)
        Assert.Equal("Error Hello", CommonInfoIntradoc.TopMessageV2(refused, "Mod", "Type", "Code", "FR", "Hello"))
        Assert.True(boxShown)
    End Sub

    <Fact>
    Public Sub ResourceFilePathIsTheLibrarysFolder()
        Assert.Equal(AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar), CommonInfoIntradoc.getResourceFilePath())
    End Sub
End Class
