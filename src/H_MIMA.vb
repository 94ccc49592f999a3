''' <summary>
''' Turns the text in two boxes on form A into byte codes in row 213 of the shared ReadData table,
''' and decodes such bytes back to text. WRITEMIMA first blanks six slots with &amp;HFF. It then
''' either picks one string to encode or, when both boxes match, raises MIMACLEAR and leaves the
''' slots blank. MimaToRD passes the chosen string through MCodeWRITE one character per column, and
''' MCodeREAD reverses that table.
''' </summary>
Module H_MIMA
    ''' <summary>
    ''' Reset to False on every WRITEMIMA call and set True only when the second box repeats a
    ''' non-empty first box; in that case the six slots stay &amp;HFF.
    ''' </summary>
    Public MIMACLEAR As Boolean = False
    Public Sub WRITEMIMA()
        Dim MM As String
        Dim MR As String
        Dim addr As Integer
        MM = A.TextBox1.Text
        MR = A.TextBox2.Text

        ' Columns 10 to 15 are blanked first, so slots past the end of a short string stay &HFF: a
        ' three-character string leaves columns 13 to 15 blank, and MCodeREAD turns those into
        ' empty text.
        For addr = 1 To 6
            ReadData(213, 9 + addr) = &HFF
        Next

        MIMACLEAR = False

        ' An empty second box is tested before the equality case. Two empty boxes therefore encode
        ' an empty string, which writes nothing and leaves MIMACLEAR False. A second box equal to
        ' a non-empty first raises the flag, and any other second box is encoded instead of the
        ' first.
        Select Case MR
            Case ""
                MimaToRD(MM)
            Case MM
                MIMACLEAR = True
            Case Else
                MimaToRD(MR)
        End Select
    End Sub

    ''' <summary>
    ''' Character i of MM (Mid is 1-based) goes to column 9 + i, so "Ab" writes &amp;H48 to column
    ''' 10 and &amp;H2D to column 11. Strings of up to six characters stay inside the blanked slots,
    ''' and since rows end at column 19, more than ten characters runs past the array bound.
    ''' </summary>
    Public Sub MimaToRD(MM As String)
        For addr = 1 To Len(MM)
            ReadData(213, 9 + addr) = MCodeWRITE(Mid(MM, addr, 1))
        Next

    End Sub

    ''' <summary>
    ''' Digits 0 to 9 rise from &amp;H0B to &amp;H14, capitals A to Z fall from &amp;H48 to
    ''' &amp;H2F, and lowercase a to z continue falling from &amp;H2E to &amp;H15, so the ranges
    ''' never overlap; "C" is &amp;H48 - 2 = &amp;H46. The Byte is widened to Integer on return.
    ''' </summary>
    Public Function MCodeWRITE(SS As String) As Integer
        Dim ByteTemp As Byte

        Select Case SS
            Case "0"
                ByteTemp = &HB
            Case "1"
                ByteTemp = &HC
            Case "2"
                ByteTemp = &HD
            Case "3"
                ByteTemp = &HE
            Case "4"
                ByteTemp = &HF
            Case "5"
                ByteTemp = &H10
            Case "6"
                ByteTemp = &H11
            Case "7"
                ByteTemp = &H12
            Case "8"
                ByteTemp = &H13
            Case "9"
                ByteTemp = &H14
            Case "A"
                ByteTemp = &H48
            Case "B"
                ByteTemp = &H47
            Case "C"
                ByteTemp = &H46
            Case "D"
                ByteTemp = &H45
            Case "E"
                ByteTemp = &H44
            Case "F"
                ByteTemp = &H43
            Case "G"
                ByteTemp = &H42
            Case "H"
                ByteTemp = &H41
            Case "I"
                ByteTemp = &H40
            Case "J"
                ByteTemp = &H3F
            Case "K"
                ByteTemp = &H3E
            Case "L"
                ByteTemp = &H3D
            Case "M"
                ByteTemp = &H3C
            Case "N"
                ByteTemp = &H3B
            Case "O"
                ByteTemp = &H3A
            Case "P"
                ByteTemp = &H39
            Case "Q"
                ByteTemp = &H38
            Case "R"
                ByteTemp = &H37
            Case "S"
                ByteTemp = &H36
            Case "T"
                ByteTemp = &H35
            Case "U"
                ByteTemp = &H34
            Case "V"
                ByteTemp = &H33
            Case "W"
                ByteTemp = &H32
            Case "X"
                ByteTemp = &H31
            Case "Y"
                ByteTemp = &H30
            Case "Z"
                ByteTemp = &H2F
            Case "a"
                ByteTemp = &H2E
            Case "b"
                ByteTemp = &H2D
            Case "c"
                ByteTemp = &H2C
            Case "d"
                ByteTemp = &H2B
            Case "e"
                ByteTemp = &H2A
            Case "f"
                ByteTemp = &H29
            Case "g"
                ByteTemp = &H28
            Case "h"
                ByteTemp = &H27
            Case "i"
                ByteTemp = &H26
            Case "j"
                ByteTemp = &H25
            Case "k"
                ByteTemp = &H24
            Case "l"
                ByteTemp = &H23
            Case "m"
                ByteTemp = &H22
            Case "n"
                ByteTemp = &H21
            Case "o"
                ByteTemp = &H20
            Case "p"
                ByteTemp = &H1F
            Case "q"
                ByteTemp = &H1E
            Case "r"
                ByteTemp = &H1D
            Case "s"
                ByteTemp = &H1C
            Case "t"
                ByteTemp = &H1B
            Case "u"
                ByteTemp = &H1A
            Case "v"
                ByteTemp = &H19
            Case "w"
                ByteTemp = &H18
            Case "x"
                ByteTemp = &H17
            Case "y"
                ByteTemp = &H16
            Case "z"
                ByteTemp = &H15
            ' Any other argument, including an empty or multi-character one, yields &HFF, the same
            ' value WRITEMIMA uses for a blank slot.
            Case Else
                ByteTemp = &HFF
        End Select

        Return ByteTemp
    End Function
    ''' <summary>
    ''' Reverses the MCodeWRITE table entry for entry, so MCodeREAD(MCodeWRITE(c)) returns c for
    ''' every listed character; &amp;H46 gives "C".
    ''' </summary>
    Public Function MCodeREAD(SS As Byte) As String
        Dim STemp As String

        Select Case SS
            Case &HB
                STemp = "0"
            Case &HC
                STemp = "1"
            Case &HD
                STemp = "2"
            Case &HE
                STemp = "3"
            Case &HF
                STemp = "4"
            Case &H10
                STemp = "5"
            Case &H11
                STemp = "6"
            Case &H12
                STemp = "7"
            Case &H13
                STemp = "8"
            Case &H14
                STemp = "9"
            Case &H48
                STemp = "A"
            Case &H47
                STemp = "B"
            Case &H46
                STemp = "C"
            Case &H45
                STemp = "D"
            Case &H44
                STemp = "E"
            Case &H43
                STemp = "F"
            Case &H42
                STemp = "G"
            Case &H41
                STemp = "H"
            Case &H40
                STemp = "I"
            Case &H3F
                STemp = "J"
            Case &H3E
                STemp = "K"
            Case &H3D
                STemp = "L"
            Case &H3C
                STemp = "M"
            Case &H3B
                STemp = "N"
            Case &H3A
                STemp = "O"
            Case &H39
                STemp = "P"
            Case &H38
                STemp = "Q"
            Case &H37
                STemp = "R"
            Case &H36
                STemp = "S"
            Case &H35
                STemp = "T"
            Case &H34
                STemp = "U"
            Case &H33
                STemp = "V"
            Case &H32
                STemp = "W"
            Case &H31
                STemp = "X"
            Case &H30
                STemp = "Y"
            Case &H2F
                STemp = "Z"
            Case &H2E
                STemp = "a"
            Case &H2D
                STemp = "b"
            Case &H2C
                STemp = "c"
            Case &H2B
                STemp = "d"
            Case &H2A
                STemp = "e"
            Case &H29
                STemp = "f"
            Case &H28
                STemp = "g"
            Case &H27
                STemp = "h"
            Case &H26
                STemp = "i"
            Case &H25
                STemp = "j"
            Case &H24
                STemp = "k"
            Case &H23
                STemp = "l"
            Case &H22
                STemp = "m"
            Case &H21
                STemp = "n"
            Case &H20
                STemp = "o"
            Case &H1F
                STemp = "p"
            Case &H1E
                STemp = "q"
            Case &H1D
                STemp = "r"
            Case &H1C
                STemp = "s"
            Case &H1B
                STemp = "t"
            Case &H1A
                STemp = "u"
            Case &H19
                STemp = "v"
            Case &H18
                STemp = "w"
            Case &H17
                STemp = "x"
            Case &H16
                STemp = "y"
            Case &H15
                STemp = "z"
            ' &HFF and every byte outside the table decode to empty text, so joining a decoded row
            ' drops blank slots.
            Case Else
                STemp = ""
        End Select

        Return STemp
    End Function

End Module
