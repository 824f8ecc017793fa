' Stand-in for System.Data.OleDb.OleDbCommandBuilder, whose Mono version throws
' NotImplementedException when created. The program only creates it over its data adapter.
Namespace Global.System.Data.OleDb

    Public Class OleDbCommandBuilder
        Public Property DataAdapter As OleDbDataAdapter

        Public Sub New(ByVal adapter As OleDbDataAdapter)
            DataAdapter = adapter
        End Sub
    End Class

End Namespace
