' Stand-in for the Jet OLE DB provider (Microsoft.Jet.OleDb.4.0), which can't be had under Mono.
' It holds only the members that frmPedidos calls and hands the work to SQLite through
' Mono.Data.Sqlite: the database file named by the connection string is a SQLite file.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Conexión As New SqliteConnection

        ''' <summary>Only the Data source is used; a Jet path's backslashes become this system's separator.</summary>
        Public WriteOnly Property ConnectionString() As String
            Set(ByVal value As String)
                Dim partes As New Common.DbConnectionStringBuilder With {.ConnectionString = value}
                Dim archivo As String = partes("Data source").ToString.Replace("\"c, IO.Path.DirectorySeparatorChar)
                Conexión.ConnectionString = "Data Source=" & archivo
            End Set
        End Property

        Public Sub Open()
            Conexión.Open()
        End Sub

        Public Sub Close()
            Conexión.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Friend ReadOnly Adaptador As SqliteDataAdapter

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            ' Jet joins text with &, SQLite with ||; what stands between quotes is left as it is.
            Dim partes() As String = selectCommandText.Split("'"c)
            For i As Integer = 0 To partes.Length - 1 Step 2
                partes(i) = partes(i).Replace("&", "||")
            Next
            Adaptador = New SqliteDataAdapter(String.Join("'", partes), selectConnection.Conexión)
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return Adaptador.Fill(dataSet, srcTable)
        End Function

        Public Function Update(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return Adaptador.Update(dataSet, srcTable)
        End Function
    End Class

    Public Class OleDbCommandBuilder
        ''' <summary>Gives the adapter its insert, update and delete commands.</summary>
        Public Sub New(ByVal adapter As OleDbDataAdapter)
            ' The builder listens to the adapter's RowUpdating and makes each command there.
            Dim generador As New SqliteCommandBuilder(adapter.Adaptador)
        End Sub
    End Class

End Namespace
