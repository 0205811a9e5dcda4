Imports System.Data.SqlClient
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

#Disable Warning BC42105 ' La fonction ne se termine pas par une instruction de retour
''' <summary>
''' Holds one lazily created database object that the whole library shares.
''' </summary>
Module Common
    Private _ConnectionString As String
    Private Property ConnectionString As String
        Get
            ' Read from Miridor.Common.Helper only while unset or empty, then kept for later
            ' reads.
            If String.IsNullOrEmpty(_ConnectionString) Then
                Dim helper = New Miridor.Common.Helper()
                _ConnectionString = helper.ConnectionString
            End If
            Return _ConnectionString
        End Get
        Set(value As String)
            _ConnectionString = value
        End Set
    End Property

    Private _db As Database
    Public ReadOnly Property Db() As Database
        Get
            ' Built once on first read and reused afterwards, so every caller works against the
            ' same instance.
            If IsNothing(_db) Then
                _db = New SqlDatabase(ConnectionString)
            End If

            Return _db
        End Get
    End Property

End Module
#Enable Warning BC42105 ' La fonction ne se termine pas par une instruction de retour
