''' <summary>
''' Runs one read or write with the radio over the serial port. It opens the port, handshakes with
''' Connect1, exchanges and checks the password with SendStart1, then transfers buffer rows 3 to
''' &amp;HF3. RorW True reads and then reloads the form through ReadToLoad; False writes. After the
''' password check the port is closed and AFRW.Button1 re-enabled, whether the transfer succeeds,
''' fails or throws.
''' </summary>
Module H_读写频
    Public Sub ReadWrite_Comport(RorW As Boolean)
        Dim Connected As Boolean = False
        Get_PortName()
        If Not COMopen(True) Then
            Acom.ShowDialog()
            Exit Sub
        End If
        TnowRW = My.Computer.Clock.TickCount '开始时间
        If Not Connect1() Then
            GoTo Done
        End If
        ' Connected is set before the password check, so the message at Done appears only when
        ' Connect1 failed.
        Connected = True
        ' Only PassWordFlag is checked; a failed exchange inside SendStart1 leaves it False, so
        ' that case takes the same wrong-password path.
        SendStart1()
        Select Case PassWordFlag
            Case True
            Case False
                MsgBox(LangStr(1422))
                AFRW.Close()
                A.SerialPort1.Close()
                AFRW.Button1.Enabled = True
                AFRW.Button1.Focus()

                Exit Sub
        End Select
        Try

            Select Case RorW

                Case False
                    If WriteData(&H3, &HF3) Then MMsgBox.FormMsgBox(ProgName, 2, LangStr(1420), 300, 160) Else MMsgBox.FormMsgBox(ProgName, 2, LangStr(1421), 300, 160)
                    AFRW.Close()
                Case True
                    If ReadFQData(&H3, &HF3) Then
                        ' Only rows 3 to &HD7 are copied from CopyReadData, 20 bytes each; rows
                        ' above &HD7 in ReadData keep their earlier contents.
                        For x1 = &H3 To &HF3
                            Select Case x1

                                Case > &HD7
                                Case Else
                                    For x2 = 0 To 19
                                        ReadData(x1, x2) = CopyReadData(x1, x2)
                                    Next

                            End Select

                        Next
                        MMsgBox.FormMsgBox(ProgName, 2, LangStr(1418), 300, 160)
                        ReadToLoad()
                        AFRW.Close()
                    Else
                        MMsgBox.FormMsgBox(ProgName, 2, LangStr(1419), 300, 160)
                        AFRW.Close()
                    End If

            End Select
            AFRW.Button1.Enabled = True
            AFRW.Button1.Focus()
            A.SerialPort1.Close()
            ' MsgKey decides whether AFRW is closed again or its progress bar is reset.
            Select Case MsgKey
                Case 1, 8
                    AFRW.Close()
                Case 2
                    AFRW.PG.Value = 0
            End Select
        Catch ex As Exception

            MMsgBox.FormMsgBox(ProgName, 2, LangStr(1421), 300, 160)
            A.SerialPort1.Close()
            AFRW.Button1.Enabled = True
        End Try
Done:
        If Not Connected Then
            MMsgBox.FormMsgBox(ProgName, 2, LangStr(1417), 300, 160)
            AFRW.Button1.Enabled = True
            AFRW.Button1.Focus()
        End If
    End Sub
End Module
