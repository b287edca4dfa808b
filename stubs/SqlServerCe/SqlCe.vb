Namespace System.Data.SqlServerCe
    Public Class SqlCeResultSet
    End Class
End Namespace
