''' <summary>
''' ReadToLoad's decoding of ReadData into the window. Grid row n is data row n + 4.
''' </summary>
Public Class ReadToLoadTests
    <Fact>
    Public Sub An_all_FF_or_all_zero_RX_is_an_empty_locked_channel()
        Dim F = MainForm()
        Put(4, 4, &HFF, &HFF, &HFF, &HFF)
        Put(5, 4, 0, 0, 0, 0)
        Put(6, 4, 0, &H25, &H65, &H14, &HFF, &HFF, &HFF, &HFF)
        ' An empty single channel, byte 16 (Step) &HFF too, shows its defaults.
        Put(3, 4, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF)
        ReadToLoad()
        Assert.False(Forminit)
        Assert.Equal({"5K", "65.0"}, {F.ComboBox24.Text, F.FMDGV(1, 31).Value})
        For N = 0 To 1
            Assert.Null(F.DGV(1, N).Value)
            Assert.Null(F.DGV(12, N).Value)
            Assert.True(F.DGV(12, N).ReadOnly)
        Next
        Assert.Equal(146.525, F.DGV(1, 2).Value)
        Assert.Null(F.DGV(3, 2).Value)
        Assert.False(F.DGV(12, 2).ReadOnly)
    End Sub

    ' Byte 15 bits 0-1: 0 and 2 add the stored TX to RX, 1 subtracts it, 3 shows it as it is.
    <Theory>
    <InlineData(0, 147.125)>
    <InlineData(1, 145.925)>
    <InlineData(2, 147.125)>
    <InlineData(3, 0.6)>
    Public Sub TX_is_an_offset_whose_mode_is_in_byte_15(Mode As Integer, TX As Double)
        Dim F = MainForm()
        Put(7, 4, 0, &H25, &H65, &H14, 0, 0, 6, 0, 0, 0, 0, Mode)
        ReadToLoad()
        Assert.Equal(146.525, F.DGV(1, 3).Value)
        Assert.Equal(TX, F.DGV(3, 3).Value, 6)
    End Sub

    <Fact>
    Public Sub Tones_polarity_flags_and_name()
        Dim F = MainForm()
        ' Byte 12: bit 4 RX polarity I, bit 3 column 11; bytes 13 and 14 the codes; byte 15 bits 3
        ' and 5 set.
        Put(8, 4, 0, &H25, &H65, &H14, 0, 0, 6, 0, &H18, 51, 154, &H28)
        Put(9, 4, 0, &H25, &H65, &H14, 0, 0, 6, 0, &H20, 9, 0, 0)
        Put(149, 4, 12, 1, 10, &HFF, 0, 0, 0, 0, 37, 38, 39, 40, 35, 36, 0, 9)
        ReadToLoad()
        Assert.Equal({"D023I", "D754N", "88.5", LangStr(1414)}, {F.DGV(2, 4).Value, F.DGV(4, 4).Value, F.DGV(2, 5).Value, F.DGV(4, 5).Value})
        Assert.Equal({LangStr(1416), LangStr(1414), LangStr(1412), LangStr(1414), LangStr(1414), LangStr(1414), LangStr(1413)},
                     Enumerable.Range(5, 7).Select(Function(C) F.DGV(C, 4).Value))
        Assert.Equal(LangStr(1415), F.DGV(5, 5).Value)
        Assert.Equal("A1-", F.DGV(12, 4).Value)
        Assert.Equal("Z_+*XY09", F.DGV(12, 5).Value)
    End Sub

    <Fact>
    Public Sub FM_slots_and_the_empty_mark()
        Dim F = MainForm()
        ' Slot 9 at row 142 bytes 6-7, slot &H20 (TextBox7) at row 145 bytes 4-5: tenths of MHz
        ' less 650, high byte first; 1 175 is empty.
        Put(142, 4, 1, 175, 1, 81, 0, 225)
        Put(145, 4, 0, 0)
        ReadToLoad()
        Assert.Null(F.FMDGV(1, 8).Value)
        Assert.Equal("98.7", F.FMDGV(1, 9).Value)
        Assert.Equal("87.5", F.FMDGV(1, 10).Value)
        Assert.Equal("65.0", F.TextBox7.Text)
    End Sub
End Class
