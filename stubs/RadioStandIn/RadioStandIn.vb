' Stand-in for the radio, a device these machines lack: it answers Analog1's programming protocol
' on one end of a pseudo-terminal pair (9600 8N1), with memory 0000-0D4F kept in an image file.
' Usage: RadioStandIn <port> <image file>. The image is read at each "PROGRAM" (all &HFF when the
' file is missing) and saved after each write.
Imports System.IO
Imports System.IO.Ports

Module RadioStandIn
    Private Port As SerialPort
    Private Memory(&HD4F) As Byte

    Sub Main(Args() As String)
        Port = New SerialPort(Args(0), 9600, Parity.None, 8, StopBits.One)
        Port.Open()
        Do
            Select Case Port.ReadByte()
                Case &H50 ' "PROGRAM"
                    Receive(6)
                    If File.Exists(Args(1)) Then
                        File.ReadAllBytes(Args(1)).CopyTo(Memory, 0)
                    Else
                        For I = 0 To Memory.Length - 1
                            Memory(I) = &HFF
                        Next
                    End If
                    Send({6})
                Case 2
                    Send({&H4B, 0, 0, 0, 0, 0, 0, 0})
                Case 6
                    Send({6})
                Case &H52 ' 52 hi lo 10: 57 hi lo 10 and 16 bytes from hi*256+lo
                    Dim Head = Receive(3)
                    Dim Reply() As Byte = {&H57, Head(0), Head(1), Head(2)}
                    Send(Reply.Concat(Memory.Skip(Head(0) * 256 + Head(1)).Take(16)).ToArray())
                Case &H57 ' 57 hi lo 10 and 16 bytes to store
                    Dim Block = Receive(19)
                    Array.Copy(Block, 3, Memory, Block(0) * 256 + Block(1), 16)
                    File.WriteAllBytes(Args(1), Memory)
                    Send({6})
                Case &H62 ' end of session: no answer
            End Select
        Loop
    End Sub

    Private Function Receive(N As Integer) As Byte()
        Dim B(N - 1) As Byte
        For I = 0 To N - 1
            B(I) = Port.ReadByte()
        Next
        Return B
    End Function

    Private Sub Send(B() As Byte)
        Port.Write(B, 0, B.Length)
    End Sub
End Module
