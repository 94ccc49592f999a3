' Holds the shared serial buffers and status strings, together with SCsend1, which sends a byte
' block on form A's port and waits for a reply. SCsend1 discards both port buffers, writes, waits
' DT, then polls BytesToRead until RN bytes arrive or TTN polls pass. It then logs the exchange in
' DAT3, adjusts RwLatency by how long the reply took, and reads whatever has arrived into RR. The
' text forms of the sent and received bytes stay in WWss and RRss, and any failure reason stays in
' Runss, for callers to read afterwards.
Imports System.IO.Ports

Module SC
    Public TX1 As Byte() = {&H50, &H52, &H4F, &H47, &H52, &H41, &H4D}
    Public TX1n As Integer = 1
    Public TX2 As Byte() = {2}
    Public TX5 As Byte() = {&H52, &HD, &H20, &H10}
    Public TX6 As Byte() = {6}
    Public TX45 As Byte() = {&H45}
    Public TX62 As Byte() = {&H62}
    Public TX52 As Byte() = {&H52, 0, 0, &H10}
    Public TT1 As Integer
    Public RR As Byte()
    Public RRn As Integer
    Public Tnow9 As Long
    Public TnowRW As Long
    Public WWss, RRss, Runss As String
End Module
Module SC_Send
    ''' <summary>
    ''' 数据发送处理
    ''' </summary>
    ''' <param name="b"></param>     发送数据
    ''' <param name="N"></param>    发送数据长度
    ''' <param name="DT"></param>       尝试接收延时时间
    ''' <param name="TTN"></param>     尝试接收次数
    ''' <param name="RN"></param>       返回数据
    ''' <param name="Checkss"></param>  返回检查字符串
    ''' <returns></returns>
    Public Function SCsend1(ByVal b() As Byte, ByVal N As Integer, ByVal DT As Long, ByVal TTN As Integer, ByVal RN As Integer, ByVal Checkss As String) As Boolean
        Runss = ""
        With A.SerialPort1
            Tnow9 = My.Computer.Clock.TickCount
            Try
                WWss = Array_string(b, 0, N - 1)
                .DiscardOutBuffer()
                .DiscardInBuffer()
                Sleep(2)
                .Write(b, 0, N)
                Sleep(DT)

                TT1 = 0
                Do
                    TT1 = TT1 + 1
                    Sleep(1)
                    RRn = .BytesToRead
                Loop Until TT1 > TTN Or RRn >= RN
            Catch ex As Exception
                Runss = WWss & " 异常 " & "[" & TT1 & "]"
                Return False
            End Try

            Try
                DAT3(RWCount) = WWss & " ----》》  Time = " & DT & " Cycles = " & TT1
                RWCount = RWCount + 1
            Catch
                ' When RWCount runs past the end of DAT3, the index restarts at 0 and that log
                ' entry is not kept.
                RWCount = 0
            End Try

            If TT1 > TTN Then
                Runss = WWss & " 超时 " & "[" & TT1 & "]"
                ' A timeout raises RwLatency by a tenth of TTN, for example 10 when TTN = 100,
                ' except for frames whose first byte is &H62.
                If b(0) <> &H62 Then RwLatency = RwLatency + (TTN \ 10)
                Return False
            End If
            ' A reply ready at the first poll lowers RwLatency by 10, never below 5, and one that
            ' needs more than 50 polls raises it by 20.
            If TT1 = 1 Then
                RwLatency = RwLatency - 10
                If RwLatency < 5 Then RwLatency = 5
            ElseIf TT1 > 50 Then
                RwLatency = RwLatency + 20
            End If
            RRss = ""
            ' BytesToRead is read again here, so RR may hold more than RN bytes.
            RRn = .BytesToRead
            If RRn > 0 Then
                Try
                    ReDim RR(RRn - 1)
                    .Read(RR, 0, RRn)
                    RRss = Array_string(RR, 0, RRn - 1)
                Catch

                End Try
            End If

            ' With no check string, success needs only a reply that arrived within the polls.
            If Checkss = "" Then
                Runcode = True
                Return True
            End If

            If RRn < RN Then Return False
            ' Checkss is compared with the start of RRss, so it must be written in the text form
            ' that Array_string produces.
            If Mid(RRss, 1, Checkss.Length) = Checkss Then
                Runcode = True
                Return True
            End If

            Runcode = False
        End With
        Return False
    End Function

End Module
