Module H_Connect
    Function Connect1() As Boolean
        ' A latency above 500 is reset to 20.
        If RwLatency > 500 Then RwLatency = 20

        If Not SCsend1(TX1, 7, RwLatency, RWCycles, 1, "06") Then
            Runss = "握手命令失败 <" & RRss
        End If

        ' This returns Runcode, not the SCsend1 result; a failure here only sets Runss.
        Return Runcode
    End Function
End Module
