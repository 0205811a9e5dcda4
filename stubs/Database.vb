' Stand-in for the Database class of Enterprise Library's data block, which no registry here serves:
' only the members that the library and the other stand-ins call, doing real ADO.NET work through the
' provider factory that it is built with.
Namespace Microsoft.Practices.EnterpriseLibrary.Data
    Public MustInherit Class Database
        Private ReadOnly _connectionString As String
        Private ReadOnly _factory As DbProviderFactory

        ''' <summary>
        ''' Enterprise Library's constructor throws on an empty connection string or a null factory;
        ''' this stub checks neither.
        ''' </summary>
        Protected Sub New(connectionString As String, factory As DbProviderFactory)
            _connectionString = connectionString
            _factory = factory
        End Sub

        Protected Overridable Function CreateCommand() As DbCommand
            Return _factory.CreateCommand()
        End Function

        ' Gives the command that runs on the open connection: the one given, by default.
        Protected Overridable Function ForConnection(command As DbCommand, connection As DbConnection) As DbCommand
            command.Connection = connection
            Return command
        End Function

        ''' <summary>
        ''' Enterprise Library throws ArgumentException for a null or empty procedure name; this
        ''' stub takes any name.
        ''' </summary>
        Public Function GetStoredProcCommand(storedProcedureName As String) As DbCommand
            Dim command = CreateCommand()
            command.CommandType = CommandType.StoredProcedure
            command.CommandText = storedProcedureName
            Return command
        End Function

        Public Sub AddInParameter(command As DbCommand, name As String, dbType As DbType, value As Object)
            Dim parameter = command.CreateParameter()
            parameter.ParameterName = name
            parameter.DbType = dbType
            parameter.Direction = ParameterDirection.Input
            parameter.Value = If(value, DBNull.Value)
            command.Parameters.Add(parameter)
        End Sub

        Public Function ExecuteScalar(command As DbCommand) As Object
            Using connection = OpenConnection()
                Return ForConnection(command, connection).ExecuteScalar()
            End Using
        End Function

        Public Function ExecuteDataSet(commandType As CommandType, commandText As String) As DataSet
            Dim command = CreateCommand()
            command.CommandType = commandType
            command.CommandText = commandText
            Return ExecuteDataSet(command)
        End Function

        Public Function ExecuteDataSet(command As DbCommand) As DataSet
            Dim result As New DataSet
            Using connection = OpenConnection()
                Dim adapter = _factory.CreateDataAdapter()
                adapter.SelectCommand = ForConnection(command, connection)
                adapter.Fill(result)
            End Using
            Return result
        End Function

        Private Function OpenConnection() As DbConnection
            Dim connection = _factory.CreateConnection()
            connection.ConnectionString = _connectionString
            connection.Open()
            Return connection
        End Function
    End Class
End Namespace
