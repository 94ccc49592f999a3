<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AFmsg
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
        Me.Label1 = New Label()
        Me.BNyes = New Button()
        Me.BNno = New Button()
        Me.BNcancel = New Button()
        Me.BNcancel4 = New Button()
        Me.BNReTry = New Button()
        Me.Button1 = New Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New Point(12, 35)
        Me.Label1.Name = "Label1"
        '
        'BNyes
        '
        Me.BNyes.Location = New Point(85, 300)
        Me.BNyes.Name = "BNyes"
        Me.BNyes.Size = New Size(75, 23)
        Me.BNyes.Tag = 1
        '
        'BNno
        '
        Me.BNno.Location = New Point(180, 300)
        Me.BNno.Name = "BNno"
        Me.BNno.Size = New Size(75, 23)
        Me.BNno.Tag = 2
        '
        'BNcancel
        '
        Me.BNcancel.Location = New Point(205, 300)
        Me.BNcancel.Name = "BNcancel"
        Me.BNcancel.Size = New Size(75, 23)
        Me.BNcancel.Tag = 3
        '
        'BNcancel4
        '
        Me.BNcancel4.Location = New Point(180, 300)
        Me.BNcancel4.Name = "BNcancel4"
        Me.BNcancel4.Size = New Size(75, 23)
        Me.BNcancel4.Tag = 4
        '
        'BNReTry
        '
        Me.BNReTry.Location = New Point(85, 300)
        Me.BNReTry.Name = "BNReTry"
        Me.BNReTry.Size = New Size(75, 23)
        Me.BNReTry.Tag = 8
        '
        'Button1
        '
        Me.Button1.Location = New Point(160, 300)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New Size(75, 23)
        Me.Button1.Tag = 1
        '
        'AFmsg
        '
        Me.AutoScaleDimensions = New SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.ClientSize = New Size(284, 121)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BNyes)
        Me.Controls.Add(Me.BNno)
        Me.Controls.Add(Me.BNcancel)
        Me.Controls.Add(Me.BNcancel4)
        Me.Controls.Add(Me.BNReTry)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AFmsg"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents BNyes As Button
    Friend WithEvents BNno As Button
    Friend WithEvents BNcancel As Button
    Friend WithEvents BNcancel4 As Button
    Friend WithEvents BNReTry As Button
    Friend WithEvents Button1 As Button
End Class
