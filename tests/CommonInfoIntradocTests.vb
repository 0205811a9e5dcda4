''' <summary>
''' Checks CommonInfoIntradoc against rows written into PortalTopMessage. TopMessageV2 gives the
''' stored text for a module, type, code and language, or else the default it is given. When the
''' connection is refused, it shows a message box and answers the default prefixed with "Error ".
''' TranslateFormV2 sets a control's text from the row keyed by the form name plus "_Control", the
''' control's type and its name, and keeps the designer text where no row exists.
''' </summary>
Public Class CommonInfoIntradocTests
    Private ReadOnly db As New SqlDatabase(ConnectionString)

    <Fact>
    Public Sub MessageIsTheStoredTextElseTheDefault()
        Execute("REPLACE INTO PortalTopMessage VALUES ('000', 'Mod', 'Type', 'Code', 'FR', 'Bonjour')")
        ' The EN row is removed so that the second lookup finds nothing and must fall back to
        ' "Hello".
        Execute("DELETE FROM PortalTopMessage WHERE msg_Module = 'Mod' AND msg_Lg = 'EN'")
        Assert.Equal("Bonjour", CommonInfoIntradoc.TopMessageV2(db, "Mod", "Type", "Code", "FR", "Hello"))
        Assert.Equal("Hello", CommonInfoIntradoc.TopMessageV2(db, "Mod", "Type", "Code", "EN", "Hello"))
    End Sub

    <Fact>
    Public Sub FailingDatabaseShowsABoxAndGivesErrorHello()
        ' Same server and user but a wrong password, so opening the connection fails inside
        ' TopMessageV2.
        Dim refused As New SqlDatabase(New MySqlConnectionStringBuilder(ConnectionString) With {.Password = "wrong"}.ConnectionString)
        Dim boxShown = False
        ' The box is modal, so the timer closes it; without that, TopMessageV2 would never return.
        WhenShown("MessageBoxForm", Sub(box)
                                        boxShown = True
                                        box.Close()
                                    End Sub)
        Assert.Equal("Error Hello", CommonInfoIntradoc.TopMessageV2(refused, "Mod", "Type", "Code", "FR", "Hello"))
        Assert.True(boxShown)
    End Sub

    <Fact>
    Public Sub FormTextsAreTheStoredOnesElseKeptInsideTableLayoutPanels()
        Execute("REPLACE INTO PortalTopMessage VALUES ('000', 'ShowTree_Control', 'Button', 'btSelect', 'EN', 'Select'), " &
                "('000', 'FrmPwd_Control', 'Label', 'Label1', 'EN', 'Your password:')")
        ' With no rows for btCancel and Label2, those controls keep their designer texts,
        ' "Annuler" and "Confirm Password :".
        Execute("DELETE FROM PortalTopMessage WHERE msg_Code IN ('btCancel', 'Label2')")
        Dim tree As New ShowTree, pwd As New FrmPwd
        CommonInfoIntradoc.TranslateFormV2(tree, db, "EN")
        CommonInfoIntradoc.TranslateFormV2(pwd, db, "EN")
        Assert.Equal("Select", Find(Of Button)(tree, "btSelect").Text)
        Assert.Equal("Annuler", Find(Of Button)(tree, "btCancel").Text)
        Assert.Equal("Your password:", Find(Of Label)(pwd, "Label1").Text)
        Assert.Equal("Confirm Password :", Find(Of Label)(pwd, "Label2").Text)
    End Sub

    <Fact>
    Public Sub ResourceFilePathIsTheLibrarysFolder()
        ' The base directory loses only its trailing separator, so "/app/bin/" would be expected
        ' as "/app/bin".
        Assert.Equal(AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar), CommonInfoIntradoc.getResourceFilePath())
    End Sub
End Class
