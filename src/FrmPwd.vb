''' <summary>
''' Asks for a password twice; when both boxes match, it stores the text in password, sets
''' isPassword and closes. Callers read both after the form closes. If the form closes any other
''' way, isPassword keeps its previous value, which is False on a new form.
''' </summary>
Public Class FrmPwd

    Private _password As String

    Public Property password() As String
        Get
            Return _password
        End Get
        Set(ByVal value As String)
            _password = value
        End Set
    End Property

    Private _isPassword As Boolean

    Public Property isPassword() As Boolean
        Get
            Return _isPassword
        End Get
        Set(ByVal value As Boolean)
            _isPassword = value
        End Set
    End Property

    Private Sub btSave_Click(sender As Object, e As EventArgs) Handles btSave.Click
        ' The texts must match as typed, spaces included, and are stored so. Two empty boxes pass.
        If txtPwd.Text.Equals(txtPwdConfirm.Text) Then
            isPassword = True
            password = txtPwd.Text
            Me.Close()
        Else
            ' The warning is looked up in whatever language TopMessageV2 or TranslateFormV2 last
            ' stored, with an empty default.
            Dim strMessage As String = CommonInfoIntradoc.TopMessageV2(Common.Db, "IntradocLibrary", "AddinPwd", "PwdNonValide", CommonInfoIntradoc._Lg, "", "TopPortal")
            MsgBox(strMessage, MsgBoxStyle.Exclamation, "Erreur")
        End If
    End Sub

End Class
