' Stand-in for Helper of Miridor.Common, a library of the firm's that no registry serves: gives the
' connection string named "Intradoc" in the host program's configuration file.
Namespace Miridor.Common
    Public Class Helper
        Public ReadOnly Property ConnectionString As String
            Get
                Return ConfigurationManager.ConnectionStrings("Intradoc").ConnectionString
            End Get
        End Property
    End Class
End Namespace
