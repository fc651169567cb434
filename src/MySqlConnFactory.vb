Imports MySql.Data.MySqlClient

''' <summary>
''' Builds the connection to the accounting software's MySQL server. The connection is returned
''' closed; the caller opens it.
''' </summary>
Public Class MySqlConnFactory
    Public Shared Function Create(server As String, port As Integer, db As String, user As String, pass As String) As MySqlConnection
        Dim builder As New MySqlConnectionStringBuilder With {
            .Server = server,
            .Port = CUInt(port),
            .Database = db,
            .UserID = user,
            .Password = pass
        }
        Return New MySqlConnection(builder.ConnectionString)
    End Function
End Class
