''' <summary>
''' Checking any of the eight radio buttons makes its text A.SerialPort1's port name; unchecking one
''' changes nothing.
''' </summary>
Public Class Acom
    Private Sub RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, RadioButton3.CheckedChanged, RadioButton4.CheckedChanged, RadioButton5.CheckedChanged, RadioButton6.CheckedChanged, RadioButton7.CheckedChanged, RadioButton8.CheckedChanged
        If sender.Checked Then A.SerialPort1.PortName = sender.Text
    End Sub
End Class
