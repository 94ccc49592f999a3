Imports System.IO.Ports

Module Uart
    ' Open the COM Port
    Public Function COMopen(ByVal disp As Boolean) As Boolean
        With A.SerialPort1
            Try
                ' An open port is closed first, so the call reopens it rather than failing on a
                ' second Open.
                If .IsOpen Then .Close()
                .Open()
                COMopen = True
            Catch ex As Exception
                ' Any error from Close or Open jumps past Exit Function, so the result is False.
                GoTo Bad
            End Try
            Exit Function
Bad:
        End With
        COMopen = False
    End Function

    ' Close the COM Port
    Public Function COMclose() As Boolean
        With A.SerialPort1
            Try
                If .IsOpen Then .Close()
            Catch ex As Exception
                Return False
            End Try
            ' Also True when the port was already closed.
            Return True
        End With
    End Function

End Module
