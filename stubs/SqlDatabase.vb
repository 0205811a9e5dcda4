' Stand-in for Enterprise Library's SqlDatabase, which no registry here serves. SQL Server can't be had
' here, so it hands its calls on to MariaDB through MySqlConnector. Its commands are SQL Server's
' SqlCommand, as the library's callers declare them, and are copied onto a MariaDB command when they
' run; SQL Server's [name] quoting becomes MariaDB's backticks here and nowhere else.
Namespace Microsoft.Practices.EnterpriseLibrary.Data.Sql
    Public Class SqlDatabase
        Inherits Database

        Public Sub New(connectionString As String)
            MyBase.New(connectionString, MySqlConnectorFactory.Instance)
        End Sub

        Protected Overrides Function CreateCommand() As DbCommand
            Return New SqlCommand()
        End Function

        Protected Overrides Function ForConnection(command As DbCommand, connection As DbConnection) As DbCommand
            Dim onMariaDb = connection.CreateCommand()
            onMariaDb.CommandType = command.CommandType
            onMariaDb.CommandText = Regex.Replace(command.CommandText, "\[([^\]]*)\]", "`$1`")
            For Each parameter As DbParameter In command.Parameters
                Dim copy = onMariaDb.CreateParameter()
                copy.ParameterName = parameter.ParameterName
                copy.DbType = parameter.DbType
                copy.Direction = parameter.Direction
                copy.Value = parameter.Value
                onMariaDb.Parameters.Add(copy)
            Next
            Return onMariaDb
        End Function
    End Class
End Namespace
