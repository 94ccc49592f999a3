Module H_Connect
    Function Connect1() As Boolean
        ' A latency above 500 is reset to 20.
        If RwLatency > 500 Then RwLatency = 20

        If Not SCsend1(TX1, 7, RwLatency, RWCycles, 1, "06") Then
            Runss = "握手命令失败 <" & RRss
            Runcode = False
        End If

        ' SCsend1 sets Runcode True when the radio answers 06.
        Return Runcode
    End Function
End Module
