<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Acom
    Inherits Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.GroupBox1 = New GroupBox()
        Me.RadioButton1 = New RadioButton()
        Me.RadioButton2 = New RadioButton()
        Me.RadioButton3 = New RadioButton()
        Me.RadioButton4 = New RadioButton()
        Me.RadioButton5 = New RadioButton()
        Me.RadioButton6 = New RadioButton()
        Me.RadioButton7 = New RadioButton()
        Me.RadioButton8 = New RadioButton()
        Me.Button1 = New Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Controls.Add(Me.RadioButton4)
        Me.GroupBox1.Controls.Add(Me.RadioButton5)
        Me.GroupBox1.Controls.Add(Me.RadioButton6)
        Me.GroupBox1.Controls.Add(Me.RadioButton7)
        Me.GroupBox1.Controls.Add(Me.RadioButton8)
        Me.GroupBox1.Location = New Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New Size(226, 120)
        Me.GroupBox1.Text = "Port"
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New Point(12, 20)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Text = "COM1"
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New Point(12, 44)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Text = "COM2"
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New Point(12, 68)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Text = "COM3"
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New Point(12, 92)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Text = "COM4"
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New Point(120, 20)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Text = "COM5"
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New Point(120, 44)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Text = "COM6"
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New Point(120, 68)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Text = "COM7"
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Location = New Point(120, 92)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Text = "COM8"
        '
        'Button1
        '
        Me.Button1.DialogResult = DialogResult.OK
        Me.Button1.Location = New Point(88, 140)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New Size(75, 23)
        Me.Button1.Text = "OK"
        '
        'Acom
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.ClientSize = New Size(250, 175)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Acom"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Text = "COM"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents RadioButton3 As RadioButton
    Friend WithEvents RadioButton4 As RadioButton
    Friend WithEvents RadioButton5 As RadioButton
    Friend WithEvents RadioButton6 As RadioButton
    Friend WithEvents RadioButton7 As RadioButton
    Friend WithEvents RadioButton8 As RadioButton
    Friend WithEvents Button1 As Button
End Class
