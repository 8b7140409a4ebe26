' Stores serialized models by key in the modelos table (BinaryFormatter bytes).
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports Npgsql

Public Class NewModelPersistence_
    Private ReadOnly cnn As String

    Sub New(connectionString As String)
        cnn = connectionString
    End Sub

    ''' <summary>
    ''' The whole object graph is serialized in memory before any connection opens. A type in the
    ''' graph that is not serializable throws before the database is touched.
    ''' </summary>
    Public Sub SerializeModel(Of T)(model As T, key As String)
        Dim ms As New MemoryStream
        Dim f As New BinaryFormatter
        f.Serialize(ms, model)
        Using c As New NpgsqlConnection(cnn)
            c.Open()
            ' This is the same upsert as in FicheirosDB: saving under an existing key overwrites
            ' the stored model.
            Using cmd As New NpgsqlCommand("INSERT INTO modelos (chave, dados) VALUES (@chave, @dados) ON CONFLICT (chave) DO UPDATE SET dados = EXCLUDED.dados", c)
                cmd.Parameters.AddWithValue("chave", key)
                cmd.Parameters.AddWithValue("dados", ms.ToArray())
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Function DeSerializeModel(Of T)(key As String) As T
        Dim b As Byte()
        Using c As New NpgsqlConnection(cnn)
            c.Open()
            Using cmd As New NpgsqlCommand("SELECT dados FROM modelos WHERE chave = @chave", c)
                cmd.Parameters.AddWithValue("chave", key)
                b = TryCast(cmd.ExecuteScalar(), Byte())
            End Using
        End Using
        ' A missing key or a NULL dados returns Nothing as T. That is Nothing for a class, but for
        ' a value type it is its default, such as 0 or False.
        If b Is Nothing Then Return Nothing
        ' If the stored object is not a T, CType throws InvalidCastException.
        Return CType(New BinaryFormatter().Deserialize(New MemoryStream(b)), T)
    End Function
End Class
