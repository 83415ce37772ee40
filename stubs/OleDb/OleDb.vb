' Stand-in for System.Data.OleDb. The OLE DB provider is a Windows component, and Mono's
' System.Data.OleDb throws NotImplementedException from its constructors. tanisuryo only creates
' these objects with the form and in Button1_Click and never opens a connection or runs a command,
' so the stand-in holds the three types with the parameterless constructors they call, no more.
Namespace System.Data.OleDb

    Public Class OleDbConnection
    End Class

    Public Class OleDbCommand
    End Class

    Public Class OleDbDataReader
    End Class

End Namespace
