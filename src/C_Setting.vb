''' <summary>
''' Settings that the modules read: the data file header, the program name, the serial timing, the
''' run flags, the language and the tone table.
''' </summary>
Module C_Setting
    Public DatFirstName As String = "Analog1"
    Public DatFirstName1 As String = "[" & DatFirstName & "]"
    Public ProgName As String = "Analog1"
    ' 默认延时 20 ms，接收尝试 200 次
    Public RwLatency As Integer = 20
    Public RWCycles As Integer = 200
    Public Runcode As Boolean
    Public Forminit As Boolean
    Public Debug As Boolean = False
    ' Drawn anew at each start, longer than TextBox1 takes, so no typed password matches it.
    Public SuperKey As String = Guid.NewGuid().ToString()
    ' True: Chinese; LSid 0 Chinese, 1 English.
    Public LangFlag As Boolean = Globalization.CultureInfo.CurrentUICulture.TwoLetterISOLanguageName = "zh"
    Public LSid As Integer = If(LangFlag, 0, 1)
    Public CTCIndex(258) As String

    ''' <summary>
    ''' 0 is OFF, 1 to 154 the texts of DataToCTCDCS's codes with polarity N, 155 to 258 the DCS
    ''' codes again with polarity I.
    ''' </summary>
    Public Sub CTCIndexLoad()
        For I = 0 To 154
            ' Row 0 is never written, so its polarity bits are clear.
            CTCIndex(I) = DataToCTCDCS(0, 0, I)
        Next
        For I = 51 To 154
            CTCIndex(I + 104) = Left(CTCIndex(I), 4) & "I"
        Next
    End Sub
End Module
