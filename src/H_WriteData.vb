''' <summary>
''' Calls WRITEMIMA first so row 213 holds the encoded text, then sends rows A to B, skipping rows
''' above 215, as 20-byte frames: &amp;H57, the offset (row - 3) * 16 as high and low bytes,
''' &amp;H10, then ReadData columns 4 to 19.
''' </summary>
Module H_WriteData
    Function WriteData(A As Integer, B As Integer) As Boolean
        Dim TXSTA(19) As Byte
        Dim CS As Integer
        Dim ADD1 As Integer

        WRITEMIMA()

        AFRW.PG.Maximum = B - A + 1 - 28
        TXSTA(0) = &H57
        TXSTA(3) = &H10
        For addr = A To B
            If addr > 215 Then Continue For

            For CS = 4 To 19
                TXSTA(CS) = ReadData(addr, CS)
            Next
            ADD1 = (addr - 3) * 16
            TXSTA(1) = ADD1 \ 256
            TXSTA(2) = ADD1 Mod 256
            Runcode = SCsend1(TXSTA, 20, RwLatency + 15, RWCycles, 1, "06")
            ' A failed exchange is tolerated when the first reply byte is &H86; any other failure
            ' zeroes RWCount and aborts.
            If Runcode = False Then
                If RR(0) <> &H86 Then
                    RWCount = 0
                    Return False
                End If
            End If

            AFRW.PG.Value += 1

        Next

        SCsend1(TX62, 1, RwLatency, RWCycles, 1, "")  '重開

        RWCount = 0

        Return True

    End Function

End Module
