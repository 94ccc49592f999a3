''' <summary>
''' Titled by ReadOrWrite; its button disables itself and starts ReadWrite_Comport, passing True
''' only for "Read".
''' </summary>
Public Class AFRW
    Private Sub AFRW_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = ReadOrWrite
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Button1.Enabled = False
        ReadWrite_Comport(ReadOrWrite = "Read")
    End Sub
End Class
