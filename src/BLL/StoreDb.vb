Imports System.Configuration
Imports System.Data
Imports Mono.Data.Sqlite

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' The store database named by the StoreDb connection string of web.config. |DataDirectory|
    ''' in it stands for the site's App_Data folder.
    ''' </summary>
    Friend Module StoreDb

        Public Function Open() As SqliteConnection
            Dim text As String = ConfigurationManager.ConnectionStrings("StoreDb").ConnectionString
            text = text.Replace("|DataDirectory|", IO.Path.Combine(Web.HttpRuntime.AppDomainAppPath, "App_Data"))
            Dim connection As New SqliteConnection(text)
            connection.Open()
            Return connection
        End Function

        ''' <summary>Runs the SQL with the given name/value pairs as parameters.</summary>
        Public Function Command(ByVal connection As SqliteConnection, ByVal sql As String, ByVal ParamArray nameValues() As Object) As SqliteCommand
            Dim cmd As SqliteCommand = connection.CreateCommand()
            cmd.CommandText = sql
            For i As Integer = 0 To nameValues.Length - 1 Step 2
                cmd.Parameters.AddWithValue(CStr(nameValues(i)), If(nameValues(i + 1), DBNull.Value))
            Next
            Return cmd
        End Function

        ''' <summary>The rows of the query as a table named after the caller's purpose.</summary>
        Public Function Query(ByVal tableName As String, ByVal sql As String, ByVal ParamArray nameValues() As Object) As DataTable
            Dim table As New DataTable(tableName)
            Using connection As SqliteConnection = Open(), adapter As New SqliteDataAdapter(Command(connection, sql, nameValues))
                adapter.Fill(table)
            End Using
            Return table
        End Function

    End Module

End Namespace
