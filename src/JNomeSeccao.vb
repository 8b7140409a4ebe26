' Pede o novo nome de uma secção de destaques.
Public Class JNomeSeccao

    Public Event AlterouNomeSeccao(nome As String)

    Private Sub btConfirmar_Click(sender As Object, e As EventArgs) Handles btConfirmar.Click
        RaiseEvent AlterouNomeSeccao(txtNomeSeccao.Text)
        Me.Close()
    End Sub

End Class
