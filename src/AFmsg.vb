Public Class AFmsg
    ' Each button's Tag is its MsgKey: BNyes and Button1 1, BNno 2, BNcancel 3, BNcancel4 4, BNReTry 8.
    Private Sub BN_Click(sender As Object, e As EventArgs) Handles BNyes.Click, BNno.Click, BNcancel.Click, BNcancel4.Click, BNReTry.Click, Button1.Click
        MsgKey = sender.Tag
        Close()
    End Sub
End Class
