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
    ''' Sets the bytes of data row L from byte P on.
    ''' </summary>
    Friend Sub Put(L As Integer, P As Integer, ParamArray B() As Integer)
        For I = 0 To B.Length - 1
            ReadData(L, P + I) = B(I)
        Next
    End Sub
End Module
