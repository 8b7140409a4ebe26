' Stores file bytes (e.g. the logo image) by key in the ficheiros table.
Imports System.IO
Imports Npgsql

Public Class FicheirosDB
    Private ReadOnly cnn As String

    Sub New(connectionString As String)
        cnn = connectionString
    End Sub

    Public Sub SendFileToSaveToDB(path As String, key As String)
        Using c As New NpgsqlConnection(cnn)
            c.Open()
            ' The ON CONFLICT (chave) target needs a unique constraint or index on chave, or
            ' PostgreSQL rejects the statement. Saving the same key twice replaces its bytes.
            Using cmd As New NpgsqlCommand("INSERT INTO ficheiros (chave, dados) VALUES (@chave, @dados) ON CONFLICT (chave) DO UPDATE SET dados = EXCLUDED.dados", c)
                cmd.Parameters.AddWithValue("chave", key)
                ' The whole file is read into memory here, after the connection is open. A missing
                ' path throws, and the Using block still closes the connection.
                cmd.Parameters.AddWithValue("dados", File.ReadAllBytes(path))
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Function [Get](key As String) As Byte()
        Using c As New NpgsqlConnection(cnn)
            c.Open()
            Using cmd As New NpgsqlCommand("SELECT dados FROM ficheiros WHERE chave = @chave", c)
                cmd.Parameters.AddWithValue("chave", key)
                ' A missing row gives Nothing from ExecuteScalar, and a NULL dados gives DBNull;
                ' TryCast turns both into Nothing.
                Return TryCast(cmd.ExecuteScalar(), Byte())
            End Using
        End Using
    End Function

    Public Function VerificaSeTemImagem(key As String) As Boolean
        ' This fetches the full byte array only to test whether it exists. Both a missing row and
        ' a NULL dados give False.
        Return [Get](key) IsNot Nothing
    End Function

    Public Sub ApagarImagem(key As String)
        Using c As New NpgsqlConnection(cnn)
            c.Open()
            Using cmd As New NpgsqlCommand("DELETE FROM ficheiros WHERE chave = @chave", c)
                cmd.Parameters.AddWithValue("chave", key)
                ' Deleting a key that has no row affects zero rows and raises no error.
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Class
