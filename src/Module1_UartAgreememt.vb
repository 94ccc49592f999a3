' Sets up form A's serial port, checks which port names in Acom's selector can actually be opened,
' and builds the table of outgoing command frames. CommandLoad writes each frame as
' space-separated two-digit hex text and hands it to StrData. StrData stores the bytes in row P of
' WriteBuf and the index of the last byte in ComD(P). The numbered slots hold a frame made from
' "PROGRAM", three one-byte frames, and read requests that step through addresses eight bytes at a
' time.
Imports System.IO.Ports

Module Module1_UartAgreememt
    Public MSCOMMFlag As Boolean
    Public password As String
    Public TIMEREAD As Long
    Public APt As RadioButton
    Public Sub UART_Init()

        With A.SerialPort1
            .BaudRate = 9600
            .Parity = Parity.None
            .DataBits = 8
            .StopBits = StopBits.One
            .DtrEnable = True
            .RtsEnable = True
        End With
    End Sub

    Public Sub Get_PortName()
        Dim PortList() As String
        ' Every button starts disabled, so only names that GetPortNames reports and that open
        ' without an exception end up enabled.
        For Each rb As RadioButton In Acom.GroupBox1.Controls
            rb.Enabled = False
        Next
        PortList = System.IO.Ports.SerialPort.GetPortNames()
        For Each Port As String In PortList
            For Each rb As RadioButton In Acom.GroupBox1.Controls
                If rb.Text = Port Then
                    '打开串口此串口可用
                    Try
                        If A.SerialPort1.IsOpen Then
                            A.SerialPort1.Close()
                        End If
                        ' The probe leaves SerialPort1 closed, with PortName set to the last
                        ' matching name tried, even one that failed to open.
                        A.SerialPort1.PortName = Port
                        rb.Enabled = True
                        A.SerialPort1.Open()
                        A.SerialPort1.Close()

                    Catch ex As Exception
                        rb.Enabled = False
                    End Try
                End If
            Next
        Next
    End Sub
    Public Sub CommandLoad()
        TIMEREAD = 50 '锁存时间延迟

        Dim S(6) As String
        Dim SS(6), a As String
        For I = 0 To 6
            S(I) = Mid("PROGRAM", I + 1, 1)
        Next
        SS(0) = Hex(Asc(S(0)))
        SS(1) = Hex(Asc(S(1)))
        SS(2) = Hex(Asc(S(2)))
        SS(3) = Hex(Asc(S(3)))

        SS(4) = Hex(Asc(S(4)))
        SS(5) = Hex(Asc(S(5)))
        SS(6) = Hex(Asc(S(6)))

        ' Frame 1 is 02 followed by the seven character codes of "PROGRAM", which gives eight
        ' bytes and ComD(1) = 7.
        Call StrData(1, Trim("02" & Space(1) & SS(0) & Space(1) & SS(1) & Space(1) & SS(2) & Space(1) & SS(3) & Space(1) & SS(4) & Space(1) & SS(5) & Space(1) & SS(6)))

        Call StrData(2, "02")

        Call StrData(3, "06")
        Call StrData(4, "05")

        For I = 0 To 1584 Step 8
            a = "52 " + HEXss(I \ 256) + Space(1) + HEXss(I Mod 256) + Space(1) + "08"
            Call StrData(5 + I \ 8, a)
        Next

        ' Slots 205 to 212 request addresses &H07B0 to &H07E8, again eight bytes apart.
        Call StrData(205, "52 07 B0 08")
        Call StrData(206, "52 07 B8 08")
        Call StrData(207, "52 07 C0 08")
        Call StrData(208, "52 07 C8 08")
        Call StrData(209, "52 07 D0 08")
        Call StrData(210, "52 07 D8 08")
        Call StrData(211, "52 07 E0 08")
        Call StrData(212, "52 07 E8 08")
    End Sub
    Public Sub StrData(ByVal P As Integer, ByVal S As String)
        Dim I, m, n As Integer
        Dim s1 As String
        s1 = Trim(S)
        m = -1
        Do
            ' A token counts only when the first space is its third character, that is, exactly
            ' two hex digits. For example, "52 07 B0 08" stores &H52, &H07, &HB0 and &H08 in
            ' WriteBuf(P, 0..3) and sets ComD(P) = 3.
            n = InStr(s1, " ")
            Select Case n
                Case 0 '剩余最后一组
                    If Len(s1) = 2 Then
                        I = Val("&H" & s1)
                        m = m + 1
                        WriteBuf(P, m) = I
                    Else
                        ' A final token of any other length ends the sub without writing ComD(P).
                        Exit Sub
                    End If
                Case 3
                    I = Val("&H" & Mid(s1, 1, 2))
                    m = m + 1
                    WriteBuf(P, m) = I
                    s1 = Trim(Mid(s1, n + 1, Len(s1) - n))
            End Select
        Loop Until n = 0
        ComD(P) = m
    End Sub
End Module
