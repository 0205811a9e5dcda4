' Stand-in for CabinetParamHelper of Miridor.Common.Library, a library of the firm's that no registry
' serves: reads a cabinet parameter through procedure cab_GetParam of stubs.sql.
Namespace Miridor.Common.Library
    Public Class CabinetParamHelper
        Public Shared Function GetParam(db As Database, section As String, key As String) As String
            Dim command = db.GetStoredProcCommand("[dbo].[cab_GetParam]")
            db.AddInParameter(command, "@cSection", DbType.String, section)
            db.AddInParameter(command, "@cKey", DbType.String, key)
            Return db.ExecuteScalar(command).ToString()
        End Function
    End Class
End Namespace
