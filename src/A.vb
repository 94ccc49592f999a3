Public Class A
    Private Sub A_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DGV.Rows.Add(128)
        For I = 0 To 127
            DGV(0, I).Value = I + 1
        Next
        FMDGV.Rows.Add(32)
        For I = 0 To 31
            FMDGV(0, I).Value = I
        Next
        UART_Init()
        CommandLoad()
        A_Asetup()
        NewLoad()
        FormDataLoad()
        ReadToLoad()
    End Sub

    ' DataToCTCDCS gives "" for &HFF, which no combo column holds.
    Private Sub DGV_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGV.DataError
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim Band() As String = Split(ComboBox1.SelectedItem, "-")
        RXFQMin = Band(0)
        RXFQMax = Band(1)
        Com1Max = ComboBox1.Items.Count
    End Sub

    Private Sub NewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewToolStripMenuItem.Click
        NewLoad1()
    End Sub

    Private Sub OpenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenToolStripMenuItem.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK AndAlso File_Open(OpenFileDialog1.FileName) Then ReadToLoad()
    End Sub

    Private Sub SaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveToolStripMenuItem.Click
        ' A cell still being edited has not yet reached ReadData.
        DGV.EndEdit()
        FMDGV.EndEdit()
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then File_Save(SaveFileDialog1.FileName)
    End Sub

    Private Sub ReadToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReadToolStripMenuItem.Click, WriteToolStripMenuItem.Click
        DGV.EndEdit()
        FMDGV.EndEdit()
        ReadOrWrite = If(sender Is ReadToolStripMenuItem, "Read", "Write")
        ' Closing disposes a shown AFRW, so the next one starts with its bar at 0.
        AFRW.Close()
        AFRW.Show()
    End Sub

    ''' <summary>
    ''' The inverse of ReadToLoad: each edit writes only its own bytes and bits of ReadData. Grid row
    ''' n is data row n + 4; row 3 is the single channel.
    ''' </summary>
    Private Sub DGV_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellValueChanged
        If Forminit Or e.RowIndex < 0 Then Exit Sub
        Dim L As Integer = e.RowIndex + 4
        Dim S As String = "" & DGV(e.ColumnIndex, e.RowIndex).Value
        Select Case e.ColumnIndex
            Case 1, 3
                FreqToData(L, Convert.ToString(DGV(1, e.RowIndex).Value, Globalization.CultureInfo.InvariantCulture), Convert.ToString(DGV(3, e.RowIndex).Value, Globalization.CultureInfo.InvariantCulture))
                If e.ColumnIndex = 1 Then ReadToLoad()
            Case 2, 4
                ToneToData(L, e.ColumnIndex \ 2 - 1, S)
            Case 5 To 11
                ' Item 1 sets the bit: byte 15 bits 3, 4, 5, 6, 2, 7, then byte 12 bit 3.
                BitsToData(L, If(e.ColumnIndex = 11, 12, 15), {8, 16, 32, 64, 4, 128, 8}(e.ColumnIndex - 5), -(CType(DGV.Columns(e.ColumnIndex), DataGridViewComboBoxColumn).Items.IndexOf(S) = 1))
            Case 12
                NameToData(e.RowIndex, S)
        End Select
    End Sub

    Private Sub FMDGV_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles FMDGV.CellValueChanged
        If Forminit Or e.RowIndex < 0 Or e.ColumnIndex <> 1 Then Exit Sub
        FMFreqToData(e.RowIndex, "" & FMDGV(1, e.RowIndex).Value)
    End Sub

    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs) Handles TextBox3.TextChanged, TextBox4.TextChanged, TextBox5.TextChanged, TextBox6.TextChanged, TextBox7.TextChanged
        If Forminit Then Exit Sub
        Select Case sender.Name
            Case "TextBox3" : CodeToData(&HD5, 9, TextBox3.Text)
            Case "TextBox4" : CodeToData(&H8C, 19, TextBox4.Text)
            Case "TextBox7" : FMFreqToData(&H20, TextBox7.Text)
            Case Else : FreqToData(3, TextBox5.Text, TextBox6.Text)
        End Select
    End Sub

    Private Sub Option_Changed(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged, ComboBox3.SelectedIndexChanged, ComboBox4.SelectedIndexChanged, ComboBox5.SelectedIndexChanged, ComboBox6.SelectedIndexChanged, ComboBox7.SelectedIndexChanged, ComboBox8.SelectedIndexChanged, ComboBox9.SelectedIndexChanged, ComboBox10.SelectedIndexChanged, ComboBox11.SelectedIndexChanged, ComboBox12.SelectedIndexChanged, ComboBox13.SelectedIndexChanged, ComboBox15.SelectedIndexChanged, ComboBox17.SelectedIndexChanged, ComboBox18.SelectedIndexChanged, ComboBox19.SelectedIndexChanged, ComboBox20.SelectedIndexChanged, ComboBox21.SelectedIndexChanged, ComboBox22.SelectedIndexChanged, ComboBox23.SelectedIndexChanged, ComboBox24.SelectedIndexChanged, ComboBox25.SelectedIndexChanged, ComboBox26.SelectedIndexChanged,
            CheckBox1.CheckedChanged, CheckBox2.CheckedChanged, CheckBox3.CheckedChanged, CheckBox4.CheckedChanged, CheckBox6.CheckedChanged, CheckBox7.CheckedChanged, CheckBox8.CheckedChanged
        If Forminit Then Exit Sub
        Dim V As Integer = If(TypeOf sender Is CheckBox, -CInt(sender.Checked), sender.SelectedIndex)
        Select Case sender.Name
            Case "ComboBox2" : BitsToData(&HD3, 4, 255, V)
            Case "ComboBox3" : BitsToData(&HD3, 7, 255, V)
            Case "ComboBox4" : BitsToData(&HD3, 10, 15, V)
            Case "ComboBox15" : BitsToData(&HD3, 10, 240, V)
            Case "ComboBox5" : BitsToData(&HD3, 19, 255, V + &H70)
            Case "ComboBox6" : BitsToData(&HD3, 8, 48, V)
            Case "ComboBox7" : BitsToData(&HD3, 5, 3, V)
            Case "ComboBox8" : BitsToData(&HD3, 6, 128, V)
            Case "ComboBox13" : BitsToData(&HD3, 6, 64, V)
            Case "ComboBox26" : BitsToData(&HD3, 6, 16, V)
            ' Indexes 0 to 5 are the codes 0 and 2 to 6.
            Case "ComboBox10" : BitsToData(&HD3, 17, 15, V - (V > 0))
            Case "ComboBox9" : BitsToData(&HD3, 18, 15, V - (V > 0))
            Case "ComboBox12" : BitsToData(&HD3, 17, 240, V)
            Case "ComboBox11" : BitsToData(&HD3, 18, 240, V)
            Case "CheckBox1" : BitsToData(&HD3, 5, 64, V)
            Case "CheckBox2" : BitsToData(&HD3, 5, 16, 1 - V)
            Case "CheckBox3" : BitsToData(&HD3, 5, 8, V)
            Case "CheckBox6" : BitsToData(&HD3, 5, 32, V)
            Case "CheckBox4" : BitsToData(&HD3, 6, 8, V)
            Case "CheckBox7" : BitsToData(&HD3, 6, 4, V)
            Case "CheckBox8" : BitsToData(&HD3, 9, 1, V)
            Case "ComboBox17" : ToneToData(3, 0, "" & ComboBox17.SelectedItem)
            Case "ComboBox18" : ToneToData(3, 1, "" & ComboBox18.SelectedItem)
            Case "ComboBox19" : BitsToData(3, 15, 8, V)
            Case "ComboBox20" : BitsToData(3, 15, 16, V)
            Case "ComboBox21" : BitsToData(3, 15, 32, V)
            Case "ComboBox22" : BitsToData(3, 15, 4, V)
            Case "ComboBox23" : BitsToData(3, 15, 128, V)
            Case "ComboBox24" : BitsToData(3, 16, 255, V)
            Case "ComboBox25" : BitsToData(3, 12, 8, V)
        End Select
    End Sub

    ''' <summary>
    ''' Writes V into the bits of Mask in byte P of row L, V counted from the lowest bit of Mask.
    ''' </summary>
    Private Sub BitsToData(L As Integer, P As Integer, Mask As Integer, V As Integer)
        ReadData(L, P) = ReadData(L, P) And Not Mask Or (V * (Mask And -Mask)) And Mask
    End Sub

    ''' <summary>
    ''' RX in bytes 4 to 7 and TX as an offset from RX in bytes 8 to 11, in FreqSS's order (10 Hz
    ''' units, two digits a byte, byte P + 3 first). Byte 15 bits 0 and 1 hold the direction, 1
    ''' when TX lies below RX. A blank box writes FF FF FF FF.
    ''' </summary>
    Private Sub FreqToData(L As Integer, RX As String, TX As String)
        Dim F() As Long = {Math.Round(Val(RX) * 100000), Math.Round(Val(TX) * 100000)}
        Dim S As String
        F(1) -= F(0)
        ' With RX blank, the offset has nothing to count from and TX is left as it is.
        If RX <> "" And TX <> "" Then BitsToData(L, 15, 3, -(F(1) < 0))
        For N = 0 To If(RX = "", 0, 1)
            S = If({RX, TX}(N) = "", "FFFFFFFF", Format(Math.Abs(F(N)), "00000000"))
            For I = 0 To 3
                ReadData(L, 4 + N * 4 + I) = Val("&H" & Mid(S, 7 - 2 * I, 2))
            Next
        Next
    End Sub

    ''' <summary>
    ''' N 0 is the RX tone (byte 13, polarity byte 12 bit 4), N 1 the TX tone (byte 14, bit 5).
    ''' </summary>
    Private Sub ToneToData(L As Integer, N As Integer, S As String)
        ReadData(L, 13 + N) = CTCDCSToData(-S.StartsWith("D"), S)
        BitsToData(L, 12, 16 << N, -S.EndsWith("I"))
    End Sub

    ''' <summary>
    ''' One hex digit a byte from byte 4 to byte P2, &amp;HFF after the last.
    ''' </summary>
    Private Sub CodeToData(L As Integer, P2 As Integer, S As String)
        For P = 4 To P2
            ReadData(L, P) = If(P - 3 > Len(S), &HFF, Val("&H" & Mid(S, P - 3, 1)))
        Next
    End Sub
End Class
