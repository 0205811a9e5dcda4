''' <summary>
''' Checks that saving FrmPwd with two differing entries refuses them. It shows an "Erreur" box with
''' the IntradocLibrary, AddinPwd, PwdNonValide message, keeps the form open, and sets neither
''' isPassword nor password.
''' </summary>
Public Class FrmPwdTests
    <Fact>
    Public Sub DifferentTextsAreRefusedInTheLastLanguage()
        Execute("REPLACE INTO PortalTopMessage VALUES ('000', 'IntradocLibrary', 'AddinPwd', 'PwdNonValide', 'EN', 'Passwords differ')")
        ' This translated form is thrown away, yet the box below shows the English text. So the
        ' language of the last TranslateFormV2 call carries over to a form that was never
        ' translated.
        CommonInfoIntradoc.TranslateFormV2(New FrmPwd, New SqlDatabase(ConnectionString), "EN")
        Dim pwd As New FrmPwd
        Dim caption As String = Nothing, text As Object = Nothing, stillOpen = False
        WhenShown("FrmPwd", Sub(form)
                                Find(Of TextBox)(form, "txtPwd").Text = "abc"
                                Find(Of TextBox)(form, "txtPwdConfirm").Text = "abd"
                                ' Registered before the click, because PerformClick returns only
                                ' once the modal box has been closed.
                                WhenShown("MessageBoxForm", Sub(box)
                                                                caption = box.Text
                                                                text = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
                                                                box.Close()
                                                            End Sub)
                                Find(Of Button)(form, "btSave").PerformClick()
                                ' Read after the box has closed: the refused entries must leave
                                ' the form showing.
                                stillOpen = form.Visible
                                form.Close()
                            End Sub)
        pwd.ShowDialog()
        Assert.Equal("Erreur", caption)
        Assert.Equal("Passwords differ", text)
        Assert.True(stillOpen)
        Assert.False(pwd.isPassword)
        Assert.Null(pwd.password)
    End Sub
End Class
