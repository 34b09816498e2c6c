' Stand-in for System.Data.OleDb.OleDbConnection, built only off Windows: Mono's OleDbConnection
' throws NotImplementedException from its constructor, and the Jet provider named in strConnBD runs
' on Windows alone. It holds what the files call, the parameterless constructor, and opens nothing.
Namespace Global.System.Data.OleDb
    Friend Class OleDbConnection
    End Class
End Namespace
