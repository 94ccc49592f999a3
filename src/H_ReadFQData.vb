''' <summary>
''' Requests rows 3 to 215 one at a time through SCsend1 and copies the 20 reply bytes from RR into
''' the matching CopyReadData row. A failed exchange zeroes RWCount and returns False at once;
''' otherwise TX62 is sent and True returned.
''' </summary>
Module H_ReadFQData
    Function ReadFQData(A As Integer, B As Integer) As Boolean

        Dim CS As Integer
        Dim addr As Integer
        Dim ADD1 As Integer

        AFRW.PG.Maximum = B - A + 1 - 28
        ADD1 = 0

        For addr = 3 To 215
            ' The row offset is split into high and low bytes in TX52(1) and TX52(2); row 20 gives
            ' 272, sent as 1 and 16.
            ADD1 = (addr - 3) * 16

            TX52(1) = ADD1 \ 256
            TX52(2) = ADD1 Mod 256

            Runss = "52 " & HEXss(TX52(1)) & " " & HEXss(TX52(2)) & " 10"
            Runcode = SCsend1(TX52, 4, RwLatency + 40, RWCycles, 20, "")
            If Runcode = False Then
                RWCount = 0
                Return False
            End If

            For CS = 0 To 19
                CopyReadData(addr, CS) = RR(CS)
            Next

            AFRW.PG.Value += 1

        Next

        SCsend1(TX62, 1, RwLatency, RWCycles, 1, "")  '重開
        RWCount = 0
        Return True

    End Function
End Module
