''' <summary>
''' Shared buffers: ReadData is what WriteData sends and WRITEMIMA edits, and CopyReadData is what
''' ReadFQData fills, each 501 rows of 20 bytes.
''' </summary>
Module Module1_DataPublic

    Public PassWordFlag As Boolean = True
    Public MiMa As Boolean

    Public RWCount As Integer = 0
    Public WriteBuf(500, 19) As Byte
    Public ComD(500) As Byte
    Public ReadData(500, 19) As Byte
    Public CopyReadData(500, 19) As Byte
    Public DAT1(500) As String
    Public DAT2(500) As String
    Public DAT3(500) As String

    Public HandSk As String
    Public RRW() As Byte

End Module
