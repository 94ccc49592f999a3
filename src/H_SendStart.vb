''' <summary>
''' Runs the exchange with the radio that follows the handshake, then checks the password.
''' SendStart1 sends TX2, TX6 and TX5 through SCsend1 and builds the radio's password from reply
''' bytes 10-15 of RR. It sets PassWordFlag when TextBox1 equals that password or SuperKey.
''' </summary>
Module H_SendStart

    ''' <summary>
    ''' The three exchanges must run in order. The first failure jumps to Done and returns False
    ''' with PassWordFlag False.
    ''' </summary>
    Function SendStart1() As Boolean
        Runcode = False
        PassWordFlag = False
        Try

            If Not SCsend1(TX2, 1, RwLatency, RWCycles, 8, "4B") Then
                Runss = "02 返回失败" & RRss & " ,[" & TT1 & "]"
                GoTo Done
            End If
            If Not SCsend1(TX6, 1, RwLatency, RWCycles, 1, "06") Then
                Runss = "命令失败 " & RRss
                GoTo Done
            End If
            If Not SCsend1(TX5, 4, RwLatency + 40, RWCycles, 20, "") Then
                Runss = "52 0D 20 10 返回失败 " & RRss
                GoTo Done
            End If
            Dim passwordRead As String = ""
            For I = 10 To 15
                passwordRead = Replace(passwordRead & MCodeREAD(RR(I)), " ", "")
            Next
            password = passwordRead
            Select Case A.TextBox1.Text
                Case SuperKey
                    PassWordFlag = True
                Case passwordRead
                    PassWordFlag = True
                Case Else
                    PassWordFlag = False
            End Select
            ' Runcode reports only that the exchanges worked; a wrong password still returns True,
            ' with PassWordFlag False.
            Runcode = True
        Catch ex As Exception
            Runcode = False
        End Try
Done:
        Return Runcode
    End Function

End Module
