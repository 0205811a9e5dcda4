<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Rows written straight into the tests' MariaDB, and modal dialogs driven from a timer of the thread
''' whose message loop shows them.
''' </summary>
Module Helpers
    Public ReadOnly ConnectionString As String = New Miridor.Common.Helper().ConnectionString

    Sub Execute(sql As String, ParamArray values() As Object)
        Using connection As New MySqlConnection(ConnectionString)
            connection.Open()
            Dim command As New MySqlCommand(sql, connection)
            For i = 0 To values.Length - 1
                command.Parameters.AddWithValue("@p" & i, values(i))
            Next
            command.ExecuteNonQuery()
        End Using
    End Sub

    ' Runs action once on the last visible open form whose type is named typeName.
    Sub WhenShown(typeName As String, action As Action(Of Form))
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim shown = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible AndAlso f.GetType().Name = typeName)
                                   If shown Is Nothing Then Return
                                   timer.Dispose()
                                   action(shown)
                               End Sub
        timer.Start()
    End Sub

    Function Find(Of T As Control)(form As Control, name As String) As T
        Return DirectCast(form.Controls.Find(name, True).Single(), T)
    End Function
End Module
