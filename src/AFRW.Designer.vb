<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AFRW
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
        Me.PG = New ProgressBar()
        Me.Button1 = New Button()
        Me.SuspendLayout()
        '
        'PG
        '
        Me.PG.Location = New Point(12, 20)
        Me.PG.Name = "PG"
        Me.PG.Size = New Size(260, 23)
        '
        'Button1
        '
        Me.Button1.Location = New Point(105, 60)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New Size(75, 23)
        Me.Button1.Text = "Start"
        '
        'AFRW
        '
        Me.AutoScaleDimensions = New SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.ClientSize = New Size(284, 100)
        Me.Controls.Add(Me.PG)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AFRW"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PG As ProgressBar
    Friend WithEvents Button1 As Button
End Class
