''' <summary>
''' Edits in the window write ReadData through A's change handlers; ReadToLoad then shows them.
''' </summary>
Public Class EditTests
    ' Runs an edit and returns the places of ReadData that it changed, as "row,byte".
    Private Shared Function Changed(Edit As Action) As String()
        ' The snapshot is a copy, so Edit's writes to ReadData cannot reach it.
        Dim Before = CType(ReadData.Clone(), Byte(,))
        Edit()
        ' Only rows 0 to 500 and bytes 0 to 19 are compared, row by row and then byte by byte; the
        ' expected arrays below rely on that order.
        Return (From R In Enumerable.Range(0, 501), B In Enumerable.Range(0, 20)
                Where ReadData(R, B) <> Before(R, B) Select R & "," & B).ToArray()
    End Function

    <Fact>
    Public Sub A_grid_edit_reads_back()
        Dim F = MainForm()
        ' Data row 14 is grid row 10; a non-empty RX makes its cells editable before the edits.
        Put(14, 4, 0, 0, 0, &H15, 0, 0, 0, 0, 0, 0, 0, 0)
        ReadToLoad()
        ' Column 1 goes first because its handler also reruns ReadToLoad, which redraws the row
        ' from ReadData.
        F.DGV(1, 10).Value = "145.5"
        ' 145.1 is 0.4 MHz below 145.5, so FreqToData stores 40000 as "00040000", giving byte 10 =
        ' 4, with direction 1 in byte 15.
        F.DGV(3, 10).Value = "145.1"
        F.DGV(2, 10).Value = "D023I"
        F.DGV(4, 10).Value = "88.5"
        ' Items(C Mod 2) alternates item 1 and item 0 across columns 5 to 11, so both set and
        ' cleared bits are written.
        For C = 5 To 11
            F.DGV(C, 10).Value = CType(F.DGV.Columns(C), DataGridViewComboBoxColumn).Items(C Mod 2)
        Next
        F.DGV(12, 10).Value = "CH-10"
        F.FMDGV(1, 3).Value = "98.7"
        ' A second ReadToLoad redraws every cell from ReadData, so the asserts check the stored
        ' bytes rather than what was typed.
        ReadToLoad()
        Assert.Equal({145.5, 145.1, "D023I", "88.5", "CH-10"}, {F.DGV(1, 10).Value, F.DGV(3, 10).Value, F.DGV(2, 10).Value, F.DGV(4, 10).Value, F.DGV(12, 10).Value})
        For C = 5 To 11
            Assert.Equal(CType(F.DGV.Columns(C), DataGridViewComboBoxColumn).Items(C Mod 2), F.DGV(C, 10).Value)
        Next
        Assert.Equal("98.7", F.FMDGV(1, 3).Value)
    End Sub

    <Fact>
    Public Sub Option_edits_read_back()
        Dim F = MainForm()
        ' Loads the window first so that every combo has its items before their counts are read.
        ReadToLoad()
        Dim Combos = {F.ComboBox2, F.ComboBox3, F.ComboBox4, F.ComboBox15, F.ComboBox5, F.ComboBox6, F.ComboBox7, F.ComboBox8, F.ComboBox13, F.ComboBox26,
                      F.ComboBox10, F.ComboBox9, F.ComboBox12, F.ComboBox11, F.ComboBox17, F.ComboBox18, F.ComboBox19, F.ComboBox20, F.ComboBox21, F.ComboBox22, F.ComboBox23, F.ComboBox24, F.ComboBox25}
        Dim Checks = {F.CheckBox1, F.CheckBox2, F.CheckBox3, F.CheckBox4, F.CheckBox6, F.CheckBox7, F.CheckBox8}
        ' Each combo to its last item but one, each box to the other state.
        Dim Indexes = Combos.Select(Function(C) C.Items.Count - 2).ToArray()
        Dim States = Checks.Select(Function(C) Not C.Checked).ToArray()
        For I = 0 To Combos.Length - 1
            Combos(I).SelectedIndex = Indexes(I)
        Next
        For I = 0 To Checks.Length - 1
            Checks(I).Checked = States(I)
        Next
        ' TextBox3 fills bytes 4 to 9 of row &HD5 one hex digit each; "1A9" leaves bytes 7 to 9 at
        ' &HFF.
        F.TextBox3.Text = "1A9"
        F.TextBox4.Text = "0123456789ABCDEF"
        F.TextBox5.Text = "440.125"
        F.TextBox6.Text = "445.125"
        F.TextBox7.Text = "101.1"
        ReadToLoad()
        Assert.Equal(Indexes, Combos.Select(Function(C) C.SelectedIndex))
        Assert.Equal(States, Checks.Select(Function(C) C.Checked))
        ' The single channel's frequencies come back with five decimals; TextBox7 keeps one.
        Assert.Equal({"1A9", "0123456789ABCDEF", "440.12500", "445.12500", "101.1"}, {F.TextBox3.Text, F.TextBox4.Text, F.TextBox5.Text, F.TextBox6.Text, F.TextBox7.Text})
    End Sub

    <Fact>
    Public Sub TX_direction_DCS_polarity_and_a_cleared_channel_touch_only_their_bytes()
        Dim F = MainForm()
        Put(20, 4, 0, &H25, &H65, &H14, 0, 0, 0, 0, &HC0, 0, 0, &HF0)
        ReadToLoad()
        ' TX below RX: offset 0.6 MHz, direction 1 in byte 15.
        Assert.Equal({"20,10", "20,15"}, Changed(Sub() F.DGV(3, 16).Value = "145.925"))
        Assert.Equal({6, &HF1}, {ReadData(20, 10), ReadData(20, 15)})
        ' 147.125 lies 0.6 MHz above RX, so the offset bytes stay the same and only byte 15's
        ' direction bits go back to 0.
        Assert.Equal({"20,15"}, Changed(Sub() F.DGV(3, 16).Value = "147.125"))
        Assert.Equal(&HF0, ReadData(20, 15))
        ' D023I on TX: code 51 in byte 14, byte 12 bit 5; N clears it again.
        Assert.Equal({"20,12", "20,14"}, Changed(Sub() F.DGV(4, 16).Value = "D023I"))
        Assert.Equal({&HE0, 51}, {ReadData(20, 12), ReadData(20, 14)})
        Assert.Equal({"20,12"}, Changed(Sub() F.DGV(4, 16).Value = "D023N"))
        Assert.Equal(&HC0, ReadData(20, 12))
        ' A cleared RX cell writes FF FF FF FF, and ReadToLoad shows the channel empty.
        Assert.Equal({"20,4", "20,5", "20,6", "20,7"}, Changed(Sub() F.DGV(1, 16).Value = Nothing))
        ' With RX blank, FreqToData loops over N = 0 only, so bytes 8 to 11 and the direction bits
        ' keep their values.
        Assert.Equal({&HFF, &HFF, &HFF, &HFF}, Enumerable.Range(4, 4).Select(Function(B) CInt(ReadData(20, B))))
        ReadToLoad()
        ' A read-only name cell is how ReadToLoad marks an empty channel.
        Assert.True(F.DGV(12, 16).ReadOnly)
    End Sub

    <Fact>
    Public Sub RX_typed_into_an_empty_row_opens_it_and_the_channel_list_names_it_once()
        Dim F = MainForm()
        ReadToLoad()
        ' The RX handler reruns ReadToLoad, which unlocks the row's other cells.
        F.DGV(1, 6).Value = "150.5"
        Assert.False(F.DGV(2, 6).ReadOnly)
        Assert.Equal("OFF", F.DGV(2, 6).Value)
        ' "88.5" neither starts with D nor ends with I, so the polarity bit written to byte 12 is
        ' the 0 already there.
        Assert.Equal({"10,13"}, Changed(Sub() F.DGV(2, 6).Value = "88.5"))
        ReadToLoad()
        ' Column 0 holds grid row + 1, so grid row 6 is channel 7.
        Assert.Equal({7}, F.ComboBox14.Items.Cast(Of Integer)())
    End Sub

    ' Where "," is the decimal separator, what the window shows still writes back unchanged.
    <Fact>
    Public Sub Shown_frequencies_write_back_unchanged_under_a_comma_culture()
        Dim F = MainForm()
        Dim Culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Put(3, 4, 0, &H25, &H65, &H14, 0, 0, 6, 0)
            Put(4, 4, 0, &H25, &H65, &H14, 0, 0, 6, 0)
            Put(142, 6, 1, 81)
            ReadToLoad()
            ' Rewriting the shown FM value must leave every byte as it was.
            Assert.Empty(Changed(Sub() FMFreqToData(9, F.FMDGV(1, 9).Value)))
            ' Val reads "." in any culture: the offset becomes 1.0 MHz, "00100000", so only byte
            ' 10 changes, from 6 to &H10.
            Assert.Equal({"3,10"}, Changed(Sub() F.TextBox6.Text = "147.525"))
            ' A Double cell goes through InvariantCulture in the handler, so the comma culture
            ' does not change the digits.
            Assert.Equal({"4,10"}, Changed(Sub() F.DGV(3, 0).Value = 147.525))
        Finally
            ' The culture is thread-wide, so it is restored even when an assert fails.
            Threading.Thread.CurrentThread.CurrentCulture = Culture
        End Try
    End Sub
End Class
