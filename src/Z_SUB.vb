' Helper routines that convert between user-facing strings and the byte codes kept in the
' two-dimensional ReadData store, plus hex formatting and a wait routine. The converters come in
' encoder/decoder pairs: CTCDCSToData and DataToCTCDCS map decimal strings and three-digit codes
' to one code byte, NameToData and DataToName pack up to eight characters into a per-name byte
' range, and FMFreqToData and DataToFMFreq store a frequency as a two-byte offset. Each encoder's
' table must stay in step with its decoder's, or values will not round-trip. ReadData rows and
' offsets are computed from the slot number N. &HFF marks an empty code byte or the end of a name,
' and the pair 1, 175 marks an unset frequency.
Imports Microsoft.VisualBasic
Imports System
Imports System.IO.Ports

Module Z_SUB


#Region "Functions"

    ''' <summary>
    ''' Waits Interval milliseconds by polling the clock: a tick is 100 ns, so Interval * 10000
    ''' converts milliseconds to ticks, and Sleep(50) waits 500000 ticks. Interval is untyped, so
    ''' any value that multiplies as a number is accepted.
    ''' </summary>
    Sub Sleep(ByVal Interval)

        Dim Dt1 As DateTime = DateTime.Now
        Dim IntervalTicks As Long = Interval * 10000
        ' Elapsed time is measured from Dt1 on each pass, and the loop ends on the first check
        ' past the interval, so the wait can run slightly long. DoEvents keeps the window
        ' processing messages, which also means other event handlers can run before Sleep returns.
        While (DateTime.Now.Ticks - Dt1.Ticks) < IntervalTicks
            Application.DoEvents()
        End While

    End Sub

    ''' <summary>
    ''' Returns num as uppercase hex padded to at least two digits: 10 gives "0A" and 255 gives
    ''' "FF". Only values under 16 are padded, so 300 gives "12C".
    ''' </summary>
    Function NUMtoHEX(ByVal num As Integer) As String

        Dim H As String

        If num < 16 Then
            H = "0" & Hex(num)
        Else
            H = Hex(num)
        End If
        NUMtoHEX = H

    End Function

    ''' <summary>
    ''' Byte form of NUMtoHEX. A Byte is 0 to 255, so the result is always exactly two hex digits; 7
    ''' gives "07".
    ''' </summary>
    Function HEXss(ByVal n As Byte) As String

        Dim h As String
        h = Hex(n)
        If n < 16 Then h = "0" & h

        Return h

    End Function

    ''' <summary>
    ''' Formats A(p1) through A(p2), both inclusive, as space-separated two-digit hex. Bytes 1 and
    ''' 171 give "01 AB". If p2 &lt; p1 the loop does not run and the result is empty. An index
    ''' outside A raises IndexOutOfRangeException.
    ''' </summary>
    Function Array_string(ByVal A() As Byte, ByVal p1 As Integer, ByVal p2 As Integer) As String

        Dim s As String
        Dim i As Integer

        s = ""
        For i = p1 To p2
            ' Each byte is preceded by a space, so the string starts with one extra space, which
            ' Trim removes below.
            s = s & " " & HEXss(A(i))
        Next
        Array_string = Trim(s)

    End Function

    ''' <summary>
    ''' Turns a display string into its code byte value. With N = 0, S must exactly match one of
    ''' fifty decimal strings, giving 1 to 50 in ascending order of value. With N = 1, three digits
    ''' of S are matched against the code list, giving 51 to 154. Any other N, or a string not in
    ''' the table, returns 0, the value DataToCTCDCS shows as LangStr(1414).
    ''' </summary>
    Function CTCDCSToData(ByVal N As Integer, ByVal S As String) As Integer

        Dim a As Integer = 0

        If N = 0 Then
            ' Matching is on exact text, so S must be written as DataToCTCDCS writes it, for
            ' example "100" and "123" without ".0". "100.0" matches nothing and returns 0.
            Select Case S

                Case "67.0"
                    a = 1
                Case "69.3"
                    a = 2
                Case "71.9"
                    a = 3
                Case "74.4"
                    a = 4
                Case "77.0"
                    a = 5
                Case "79.7"
                    a = 6
                Case "82.5"
                    a = 7
                Case "85.4"
                    a = 8
                Case "88.5"
                    a = 9
                Case "91.5"
                    a = 10
                Case "94.8"
                    a = 11
                Case "97.4"
                    a = 12
                Case "100"
                    a = 13
                Case "103.5"
                    a = 14
                Case "107.2"
                    a = 15
                Case "110.9"
                    a = 16
                Case "114.8"
                    a = 17
                Case "118.8"
                    a = 18
                Case "123"
                    a = 19
                Case "127.3"
                    a = 20
                Case "131.8"
                    a = 21
                Case "136.5"
                    a = 22
                Case "141.3"
                    a = 23
                Case "146.2"
                    a = 24
                Case "151.4"
                    a = 25
                Case "156.7"
                    a = 26
                Case "159.8"
                    a = 27
                Case "162.2"
                    a = 28
                Case "165.5"
                    a = 29
                Case "167.9"
                    a = 30
                Case "171.3"
                    a = 31
                Case "173.8"
                    a = 32
                Case "177.3"
                    a = 33
                Case "179.9"
                    a = 34
                Case "183.5"
                    a = 35
                Case "186.2"
                    a = 36
                Case "189.9"
                    a = 37
                Case "192.8"
                    a = 38
                Case "196.6"
                    a = 39
                Case "199.5"
                    a = 40
                Case "203.5"
                    a = 41
                Case "206.5"
                    a = 42
                Case "210.7"
                    a = 43
                Case "218.1"
                    a = 44
                Case "225.7"
                    a = 45
                Case "229.1"
                    a = 46
                Case "233.6"
                    a = 47
                Case "241.8"
                    a = 48
                Case "250.3"
                    a = 49
                Case "254.1"
                    a = 50
            End Select
        ElseIf N = 1 Then
            ' Keeps characters 2 to 4 and drops the first. A value in DataToCTCDCS's form, such as
            ' "D023N", reduces to "023" and maps to 51, and the trailing letter is ignored here.
            S = Mid(S, 2, 3)
            Select Case S

                Case "023"
                    a = 51
                Case "025"
                    a = 52
                Case "026"
                    a = 53
                Case "031"
                    a = 54
                Case "032"
                    a = 55
                Case "036"
                    a = 56
                Case "043"
                    a = 57
                Case "047"
                    a = 58
                Case "051"
                    a = 59
                Case "053"
                    a = 60
                Case "054"
                    a = 61
                Case "065"
                    a = 62
                Case "071"
                    a = 63
                Case "072"
                    a = 64
                Case "073"
                    a = 65
                Case "074"
                    a = 66
                Case "114"
                    a = 67
                Case "115"
                    a = 68
                Case "116"
                    a = 69
                Case "122"
                    a = 70
                Case "125"
                    a = 71
                Case "131"
                    a = 72
                Case "132"
                    a = 73
                Case "134"
                    a = 74
                Case "143"
                    a = 75
                Case "145"
                    a = 76
                Case "152"
                    a = 77
                Case "155"
                    a = 78
                Case "156"
                    a = 79
                Case "162"
                    a = 80
                Case "165"
                    a = 81
                Case "172"
                    a = 82
                Case "174"
                    a = 83
                Case "205"
                    a = 84
                Case "212"
                    a = 85
                Case "223"
                    a = 86
                Case "225"
                    a = 87
                Case "226"
                    a = 88
                Case "243"
                    a = 89
                Case "244"
                    a = 90
                Case "245"
                    a = 91
                Case "246"
                    a = 92
                Case "251"
                    a = 93
                Case "252"
                    a = 94
                Case "255"
                    a = 95
                Case "261"
                    a = 96
                Case "263"
                    a = 97
                Case "265"
                    a = 98
                Case "266"
                    a = 99
                Case "271"
                    a = 100
                Case "274"
                    a = 101
                Case "306"
                    a = 102
                Case "311"
                    a = 103
                Case "315"
                    a = 104
                Case "325"
                    a = 105
                Case "331"
                    a = 106
                Case "332"
                    a = 107
                Case "343"
                    a = 108
                Case "346"
                    a = 109
                Case "351"
                    a = 110
                Case "356"
                    a = 111
                Case "364"
                    a = 112
                Case "365"
                    a = 113
                Case "371"
                    a = 114
                Case "411"
                    a = 115
                Case "412"
                    a = 116
                Case "413"
                    a = 117
                Case "423"
                    a = 118
                Case "431"
                    a = 119
                Case "432"
                    a = 120
                Case "445"
                    a = 121
                Case "446"
                    a = 122
                Case "452"
                    a = 123
                Case "454"
                    a = 124
                Case "455"
                    a = 125
                Case "462"
                    a = 126
                Case "464"
                    a = 127
                Case "465"
                    a = 128
                Case "466"
                    a = 129
                Case "503"
                    a = 130
                Case "506"
                    a = 131
                Case "516"
                    a = 132
                Case "523"
                    a = 133
                Case "526"
                    a = 134
                Case "532"
                    a = 135
                Case "546"
                    a = 136
                Case "565"
                    a = 137
                Case "606"
                    a = 138
                Case "612"
                    a = 139
                Case "624"
                    a = 140
                Case "627"
                    a = 141
                Case "631"
                    a = 142
                Case "632"
                    a = 143
                Case "654"
                    a = 144
                Case "662"
                    a = 145
                Case "664"
                    a = 146
                Case "703"
                    a = 147
                Case "712"
                    a = 148
                Case "723"
                    a = 149
                Case "731"
                    a = 150
                Case "732"
                    a = 151
                Case "734"
                    a = 152
                Case "743"
                    a = 153
                Case "754"
                    a = 154

            End Select
        End If

        Return a


    End Function

    ''' <summary>
    ''' Inverse of CTCDCSToData for one code byte B. &amp;HFF gives an empty string, and 0 to 50
    ''' give LangStr(1414) or a decimal string. 51 and above give a three-digit code wrapped as "D"
    ''' &amp; code &amp; suffix. N here is not the table selector that CTCDCSToData takes: it picks
    ''' which bit of row L, offset &amp;HC, chooses the suffix.
    ''' </summary>
    Function DataToCTCDCS(ByVal N As Integer, ByVal L As Integer, ByVal B As Byte) As String

        Dim s As String = ""
        Dim tn As Integer

        ' &HFF is checked first because it would otherwise fall into the Else branch and be given
        ' the D and suffix wrapper.
        If B = &HFF Then Return s
        If B < 51 Then
            Select Case B
                Case 0
                    s = LangStr(1414) 'OFF
                Case 1
                    s = "67.0"
                Case 2
                    s = "69.3"
                Case 3
                    s = "71.9"
                Case 4
                    s = "74.4"
                Case 5
                    s = "77.0"
                Case 6
                    s = "79.7"
                Case 7
                    s = "82.5"
                Case 8
                    s = "85.4"
                Case 9
                    s = "88.5"
                Case 10
                    s = "91.5"
                Case 11
                    s = "94.8"
                Case 12
                    s = "97.4"
                Case 13
                    s = "100"
                Case 14
                    s = "103.5"
                Case 15
                    s = "107.2"
                Case 16
                    s = "110.9"
                Case 17
                    s = "114.8"
                Case 18
                    s = "118.8"
                Case 19
                    s = "123"
                Case 20
                    s = "127.3"
                Case 21
                    s = "131.8"
                Case 22
                    s = "136.5"
                Case 23
                    s = "141.3"
                Case 24
                    s = "146.2"
                Case 25
                    s = "151.4"
                Case 26
                    s = "156.7"
                Case 27
                    s = "159.8"
                Case 28
                    s = "162.2"
                Case 29
                    s = "165.5"
                Case 30
                    s = "167.9"
                Case 31
                    s = "171.3"
                Case 32
                    s = "173.8"
                Case 33
                    s = "177.3"
                Case 34
                    s = "179.9"
                Case 35
                    s = "183.5"
                Case 36
                    s = "186.2"
                Case 37
                    s = "189.9"
                Case 38
                    s = "192.8"
                Case 39
                    s = "196.6"
                Case 40
                    s = "199.5"
                Case 41
                    s = "203.5"
                Case 42
                    s = "206.5"
                Case 43
                    s = "210.7"
                Case 44
                    s = "218.1"
                Case 45
                    s = "225.7"
                Case 46
                    s = "229.1"
                Case 47
                    s = "233.6"
                Case 48
                    s = "241.8"
                Case 49
                    s = "250.3"
                Case 50
                    s = "254.1"
            End Select
        Else
            ' Codes 51 to 154 map one to one onto the same three-digit strings that CTCDCSToData
            ' accepts for N = 1, so the tables must change together.
            Select Case B
                Case 51
                    s = "023"
                Case 52
                    s = "025"
                Case 53
                    s = "026"
                Case 54
                    s = "031"
                Case 55
                    s = "032"
                Case 56
                    s = "036"
                Case 57
                    s = "043"
                Case 58
                    s = "047"
                Case 59
                    s = "051"
                Case 60
                    s = "053"
                Case 61
                    s = "054"
                Case 62
                    s = "065"
                Case 63
                    s = "071"
                Case 64
                    s = "072"
                Case 65
                    s = "073"
                Case 66
                    s = "074"
                Case 67
                    s = "114"
                Case 68
                    s = "115"
                Case 69
                    s = "116"
                Case 70
                    s = "122"
                Case 71
                    s = "125"
                Case 72
                    s = "131"
                Case 73
                    s = "132"
                Case 74
                    s = "134"
                Case 75
                    s = "143"
                Case 76
                    s = "145"
                Case 77
                    s = "152"
                Case 78
                    s = "155"
                Case 79
                    s = "156"
                Case 80
                    s = "162"
                Case 81
                    s = "165"
                Case 82
                    s = "172"
                Case 83
                    s = "174"
                Case 84
                    s = "205"
                Case 85
                    s = "212"
                Case 86
                    s = "223"
                Case 87
                    s = "225"
                Case 88
                    s = "226"
                Case 89
                    s = "243"
                Case 90
                    s = "244"
                Case 91
                    s = "245"
                Case 92
                    s = "246"
                Case 93
                    s = "251"
                Case 94
                    s = "252"
                Case 95
                    s = "255"
                Case 96
                    s = "261"
                Case 97
                    s = "263"
                Case 98
                    s = "265"
                Case 99
                    s = "266"
                Case 100
                    s = "271"
                Case 101
                    s = "274"
                Case 102
                    s = "306"
                Case 103
                    s = "311"
                Case 104
                    s = "315"
                Case 105
                    s = "325"
                Case 106
                    s = "331"
                Case 107
                    s = "332"
                Case 108
                    s = "343"
                Case 109
                    s = "346"
                Case 110
                    s = "351"
                Case 111
                    s = "356"
                Case 112
                    s = "364"
                Case 113
                    s = "365"
                Case 114
                    s = "371"
                Case 115
                    s = "411"
                Case 116
                    s = "412"
                Case 117
                    s = "413"
                Case 118
                    s = "423"
                Case 119
                    s = "431"
                Case 120
                    s = "432"
                Case 121
                    s = "445"
                Case 122
                    s = "446"
                Case 123
                    s = "452"
                Case 124
                    s = "454"
                Case 125
                    s = "455"
                Case 126
                    s = "462"
                Case 127
                    s = "464"
                Case 128
                    s = "465"
                Case 129
                    s = "466"
                Case 130
                    s = "503"
                Case 131
                    s = "506"
                Case 132
                    s = "516"
                Case 133
                    s = "523"
                Case 134
                    s = "526"
                Case 135
                    s = "532"
                Case 136
                    s = "546"
                Case 137
                    s = "565"
                Case 138
                    s = "606"
                Case 139
                    s = "612"
                Case 140
                    s = "624"
                Case 141
                    s = "627"
                Case 142
                    s = "631"
                Case 143
                    s = "632"
                Case 144
                    s = "654"
                Case 145
                    s = "662"
                Case 146
                    s = "664"
                Case 147
                    s = "703"
                Case 148
                    s = "712"
                Case 149
                    s = "723"
                Case 150
                    s = "731"
                Case 151
                    s = "732"
                Case 152
                    s = "734"
                Case 153
                    s = "743"
                Case 154
                    s = "754"
            End Select
            ' Isolates bit 4 + N of the byte at offset &HC. For N = 1 the mask is 2^5 = 32; a byte
            ' of &H25 gives 37 And 32 = 32, and the integer division turns that into 1. A clear
            ' bit gives 0.
            tn = ReadData(L, &HC) And (2 ^ (4 + N))
            tn = tn \ (2 ^ (4 + N))
            ' A 1 bit gives the "I" suffix and a 0 bit gives "N". A B from 155 to 254 matches no
            ' case above, so s is still empty here and the result is only "DN" or "DI".
            If tn = 0 Then
                s = "D" & s & "N"
            ElseIf tn = 1 Then
                s = "D" & s & "I"
            End If
        End If

        Return s
    End Function

    ''' <summary>
    ''' Stores name S for slot N. Two names share a row: row = N \ 2 + 147, and n1 = N Mod 2 picks
    ''' offsets 4 to 11 or 12 to 19, so N = 5 writes row 149, offsets 12 to 19. Each character
    ''' becomes a code: digits 0 to 9, "-" 10, space 11, A to Z 12 to 37, and "_", "+", "*" 38 to
    ''' 40.
    ''' </summary>
    Sub NameToData(ByVal N As Integer, ByVal S As String)

        Dim code As Integer
        Dim n1 As Integer = N Mod 2
        Dim l As Integer = (N \ 2) + 147
        Dim p As Integer
        Dim i As Integer


        ' All eight bytes are set to &HFF first. A shorter name then leaves &HFF after its last
        ' character, which DataToName reads as the end.
        For p = 4 To 11
            ReadData(l, p + (n1 * 8)) = &HFF
        Next

        ' This test comes after the clear, so an empty S still erases the old name and leaves the
        ' slot all &HFF, which reads back as an empty string.
        If S = "" Then Exit Sub

        ' Character i goes to offset i + 3 + n1 * 8, so S must be at most eight characters: with
        ' n1 = 0, a ninth character would land on offset 12, the first byte of the row's other
        ' name. Only uppercase letters are in the table.
        For i = 1 To Len(S)
            Select Case Mid(S, i, 1)

                Case "0"
                    code = 0
                Case "1"
                    code = 1
                Case "2"
                    code = 2
                Case "3"
                    code = 3
                Case "4"
                    code = 4
                Case "5"
                    code = 5
                Case "6"
                    code = 6
                Case "7"
                    code = 7
                Case "8"
                    code = 8
                Case "9"
                    code = 9
                Case "-"
                    code = 10
                Case " "
                    code = 11
                Case "A"
                    code = 12
                Case "B"
                    code = 13
                Case "C"
                    code = 14
                Case "D"
                    code = 15
                Case "E"
                    code = 16
                Case "F"
                    code = 17
                Case "G"
                    code = 18
                Case "H"
                    code = 19
                Case "I"
                    code = 20
                Case "J"
                    code = 21
                Case "K"
                    code = 22
                Case "L"
                    code = 23
                Case "M"
                    code = 24
                Case "N"
                    code = 25
                Case "O"
                    code = 26
                Case "P"
                    code = 27
                Case "Q"
                    code = 28
                Case "R"
                    code = 29
                Case "S"
                    code = 30
                Case "T"
                    code = 31
                Case "U"
                    code = 32
                Case "V"
                    code = 33
                Case "W"
                    code = 34
                Case "X"
                    code = 35
                Case "Y"
                    code = 36
                Case "Z"
                    code = 37
                Case "_"
                    code = 38
                Case "+"
                    code = 39
                Case "*"
                    code = 40

            End Select
            ' A character outside the table leaves code unchanged, so the previous character's
            ' code is written again, or 0 for a first character, because an Integer starts at 0.
            ReadData(l, i + 3 + (n1 * 8)) = code
        Next

    End Sub

    ''' <summary>
    ''' Reverses NameToData for slot N with the same row and half arithmetic. It reads the eight
    ''' offsets in order and returns at the first &amp;HFF. A byte from 41 to 254 matches no case
    ''' and adds nothing, but reading continues.
    ''' </summary>
    Function DataToName(ByVal N As Integer) As String

        Dim n1 As Integer = N Mod 2
        Dim l As Integer = (N \ 2) + 147
        Dim s As String = ""
        Dim C As Integer
        Dim I As Integer = 4

        Do
            C = ReadData(l, I + (n1 * 8))
            If C = &HFF Then Return s
            Select Case C
                Case 0
                    s = s & "0"
                Case 1
                    s = s & "1"
                Case 2
                    s = s & "2"
                Case 3
                    s = s & "3"
                Case 4
                    s = s & "4"
                Case 5
                    s = s & "5"
                Case 6
                    s = s & "6"
                Case 7
                    s = s & "7"
                Case 8
                    s = s & "8"
                Case 9
                    s = s & "9"
                Case 10
                    s = s & "-"
                Case 11
                    s = s & " "
                Case 12
                    s = s & "A"
                Case 13
                    s = s & "B"
                Case 14
                    s = s & "C"
                Case 15
                    s = s & "D"
                Case 16
                    s = s & "E"
                Case 17
                    s = s & "F"
                Case 18
                    s = s & "G"
                Case 19
                    s = s & "H"
                Case 20
                    s = s & "I"
                Case 21
                    s = s & "J"
                Case 22
                    s = s & "K"
                Case 23
                    s = s & "L"
                Case 24
                    s = s & "M"
                Case 25
                    s = s & "N"
                Case 26
                    s = s & "O"
                Case 27
                    s = s & "P"
                Case 28
                    s = s & "Q"
                Case 29
                    s = s & "R"
                Case 30
                    s = s & "S"
                Case 31
                    s = s & "T"
                Case 32
                    s = s & "U"
                Case 33
                    s = s & "V"
                Case 34
                    s = s & "W"
                Case 35
                    s = s & "X"
                Case 36
                    s = s & "Y"
                Case 37
                    s = s & "Z"
                Case 38
                    s = s & "_"
                Case 39
                    s = s & "+"
                Case 40
                    s = s & "*"
            End Select

            I += 1
        Loop While (I <= 11)

        ' Reached only when all eight bytes held codes other than &HFF, so a full eight-character
        ' name needs no terminator.
        Return s
    End Function

    ''' <summary>
    ''' Stores frequency text S in slot N. Eight slots share a row: row = N \ 8 + 141, and N1 = N
    ''' Mod 8 picks the high byte at offset 4 + 2 * N1 and the low byte at 5 + 2 * N1, so N = 10
    ''' uses row 142, offsets 8 and 9. The value stored is S times ten minus 650, split over the two
    ''' bytes.
    ''' </summary>
    Sub FMFreqToData(ByVal N As Integer, ByVal S As String)

        Dim N1 As Integer = N Mod 8
        Dim L As Integer = (N \ 8) + 141
        Dim I As Integer


        ' The unset pair 1, 175 (1 * 256 + 175 = 431) is written first, and DataToFMFreq turns it
        ' into Nothing. An empty S returns with that pair left in place.
        ReadData(L, 4 + (N1 * 2)) = 1
        ReadData(L, 5 + (N1 * 2)) = 175
        If S = "" Then Exit Sub

        ' Val reads the leading number with "." as the decimal separator in any culture. For
        ' "87.5", 875 - 650 = 225. For "98.7", 987 - 650 = 337.
        I = CInt(Val(S) * 10) - 650
        ' 337 exceeds 255, so 256 is taken off and the low byte becomes 81. The high byte keeps
        ' the 1 already written above, so only the Else branch has to set it, there to 0; "87.5"
        ' stores 0 and 225.
        If I > 255 Then
            I -= 256
            ReadData(L, 5 + (N1 * 2)) = I
        Else
            ReadData(L, 4 + (N1 * 2)) = 0
            ReadData(L, 5 + (N1 * 2)) = I
        End If

    End Sub

    ''' <summary>
    ''' Reads slot N's byte pair with the same row and offset arithmetic as FMFreqToData and
    ''' rebuilds the value as high * 256 + low. 431, the unset pair 1 and 175, returns Nothing
    ''' rather than an empty string.
    ''' </summary>
    Function DataToFMFreq(ByVal N As Integer) As String

        Dim N1 As Integer = N Mod 8
        Dim L As Integer = (N \ 8) + 141
        Dim a As Integer
        Dim B As Integer
        Dim C As Double
        Dim s As String = ""

        a = ReadData(L, 4 + (N1 * 2))
        B = ReadData(L, 5 + (N1 * 2))

        Dim V As Integer = a * 256 + B

        If V = 431 Then Return Nothing

        ' This reverses the stored value. For example 337 gives (337 + 650) / 10 = 98.7. "N1"
        ' always shows one decimal, with the "." that FMFreqToData's Val reads.
        C = (V + 650) / 10
        s = C.ToString("N1", Globalization.CultureInfo.InvariantCulture)

        Return s
    End Function


#End Region

End Module
