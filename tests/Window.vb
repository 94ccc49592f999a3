<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program's main window A, its default instance as the modules use it, shown once so that its
''' Load has run; each test starts from ReadData all zero, as the program does.
''' </summary>
Module Window
    Friend ReadOnly Property Forms As Global.Analog1.My.MyProject.MyForms
        Get
            Return Global.Analog1.My.MyProject.Forms
        End Get
    End Property

    Friend Function MainForm() As A
        Array.Clear(ReadData, 0, ReadData.Length)
        If Not Forms.A.Visible Then Forms.A.Show()
        Return Forms.A
    End Function

    ''' <summary>
    ''' Runs Job and returns what its modal dialog showed: AFmsg's message, or "Acom" for the port
    ''' dialog. A timer on the dialog's own loop reads and closes it.
    ''' </summary>
    Friend Function DialogOf(Job As Action) As String
        Dim Shown As String = Nothing
        Using T As New Timer With {.Interval = 50}
            AddHandler T.Tick, Sub()
                                   If Forms.AFmsg.Visible Then
                                       Shown = Forms.AFmsg.Label1.Text.Trim()
                                       Forms.AFmsg.Close()
                                   ElseIf Forms.Acom.Visible Then
                                       Shown = "Acom"
                                       Forms.Acom.Close()
                                   End If
                               End Sub
            T.Start()
            Job()
        End Using
        Return Shown
    End Function

    ''' <summary>
    ''' Sets the bytes of data row L from byte P on.
    ''' </summary>
    Friend Sub Put(L As Integer, P As Integer, ParamArray B() As Integer)
        For I = 0 To B.Length - 1
            ReadData(L, P + I) = B(I)
        Next
    End Sub
End Module
