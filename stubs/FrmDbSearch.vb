' Stand-in for TopSystem's FrmDbSearch, an outside search dialog that no registry serves: runs the
' procedure named by PsName with the search text, lists its rows and gives back the chosen one.
Namespace TopSystem.Windows.Forms
    ''' <summary>
    ''' Loading fills the search box from value and searches at once; OK or a double-click stores
    ''' the current row in result and closes the dialog with OK, doing nothing when no row is
    ''' current.
    ''' </summary>
    Public Class FrmDbSearch
        Inherits Form

        Public Property PsName As String
        Public Property value As String
        Public Property Lg As String
        Public Property SysDep As String
        Public Property result As DataRow

        Private ReadOnly txtSearch As New TextBox With {.Name = "txtSearch", .Dock = DockStyle.Top}
        Private ReadOnly grdResult As New DataGridView With {.Name = "grdResult", .Dock = DockStyle.Fill, .ReadOnly = True,
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False, .AllowUserToAddRows = False}
        Private ReadOnly btSearch As New Button With {.Name = "btSearch", .Text = "Search"}
        Private ReadOnly btOk As New Button With {.Name = "btOk", .Text = "OK"}
        Private ReadOnly btCancel As New Button With {.Name = "btCancel", .Text = "Cancel", .DialogResult = DialogResult.Cancel}

        Public Sub New()
            Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .AutoSize = True}
            buttons.Controls.AddRange({btSearch, btOk, btCancel})
            Controls.AddRange({grdResult, txtSearch, buttons})
            AcceptButton = btSearch
            CancelButton = btCancel
            Text = "Search"
            AddHandler btSearch.Click, Sub() Search()
            AddHandler btOk.Click, Sub() Choose()
            AddHandler grdResult.CellDoubleClick, Sub() Choose()
        End Sub

        Protected Overrides Sub OnLoad(e As EventArgs)
            MyBase.OnLoad(e)
            txtSearch.Text = value
            Search()
        End Sub

        Private Sub Search()
            Dim db As New SqlDatabase(New Miridor.Common.Helper().ConnectionString)
            Dim command = db.GetStoredProcCommand("[dbo].[" & PsName & "]")
            db.AddInParameter(command, "@cSearch", DbType.String, txtSearch.Text)
            grdResult.DataSource = db.ExecuteDataSet(command).Tables(0)
        End Sub

        Private Sub Choose()
            If grdResult.CurrentRow Is Nothing Then Return
            result = DirectCast(grdResult.CurrentRow.DataBoundItem, DataRowView).Row
            DialogResult = DialogResult.OK
        End Sub
    End Class
End Namespace
