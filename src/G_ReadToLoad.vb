' Copies the radio image held in ReadData onto form A. ReadToLoad fills each A.DGV channel row
' from buffer row ChanRow + 4. It then loads settings from row &HD3, text from rows &HD5 and &H8C,
' buffer row 3 into its own boxes, and the FM list. FreqSS turns four stored bytes into a digit
' string that callers parse with Val, and ReadDataCheckB checks a byte and resets it in place, so
' loading can change ReadData. Forminit is True from the start of the load until its last step.
Option Explicit On
Module G_ReadToLoad
    Public ReadBeginL As Boolean = False
    Public Sub ReadToLoad()
        Forminit = True
        Dim ChanRow, L, I, colIndex As Integer
        Dim HEXssF, HEXssM As String
        Dim DataNum As Byte
        With A
            .ComboBox14.Items.Clear()
            For ChanRow = 0 To A.DGV.Rows.Count - 1
                L = ChanRow + 4
                ' Bytes 4-7 hold the first frequency and bytes 8-11 the second; the digits are
                ' read as decimal, so "14652500" becomes 146.525.
                HEXssF = FreqSS(L, 4)
                HEXssM = FreqSS(L, 8)

                ' An all-F or all-0 first frequency marks an empty channel; column 1 left as
                ' Nothing is what later clears and locks the rest of the row.
                If HEXssF = "FFFFFFFF" Or HEXssF = "00000000" Then

                    .DGV.Item(1, ChanRow).Value = Nothing
                Else
                    ' ComboBox14 lists the 1-based numbers of channels that hold a frequency.
                    .ComboBox14.Items.Add(ChanRow + 1)
                    Dim SSFREQ As Single = Val(HEXssF) / 100000
                    ' A frequency outside the open range RXFQMin to RXFQMax is still shown, after
                    ' ComboBox1 is stepped through every index and left on Com1Max - 1.
                    If ((SSFREQ > RXFQMin) And (SSFREQ < RXFQMax)) Then
                    Else
                        For x As Integer = 0 To (Com1Max - 1)
                            .ComboBox1.SelectedIndex = x
                        Next
                    End If

                    .DGV.Item(1, ChanRow).Value = Val(HEXssF) / 100000
                End If
                If HEXssM = "FFFFFFFF" Or (HEXssM = HEXssF) Then
                    .DGV.Item(3, ChanRow).Value = Nothing
                    .DGV.Item(3, ChanRow).ReadOnly = True
                Else
                    ' Only an all-F first frequency skips the decode; an all-0 one still reaches
                    ' it.
                    If HEXssF = "FFFFFFFF" Then GoTo OffsetDone
                    ' The low two bits of byte 15 set how the second field is used: 0 and 2 add it
                    ' to the first frequency, 1 subtracts it, and 3 keeps it as is. So 14652500
                    ' and 00600000 in mode 1 give 14052500, shown as 140.525.
                    Select Case (ReadData(L, 15) And 3)
                        Case 0

                            HEXssM = CInt(HEXssF) + CInt(HEXssM)
                        Case 1
                            HEXssM = CInt(HEXssF) - CInt(HEXssM)
                        Case 2
                            HEXssM = CInt(HEXssF) + CInt(HEXssM)
                    End Select
                    .DGV.Item(3, ChanRow).Value = Val(HEXssM) / 100000
                End If
OffsetDone:


                If .DGV.Item(1, ChanRow).Value = Nothing Then

                    For colIndex = 2 To (A.DGV.ColumnCount - 1)
                        .DGV.Item(colIndex, ChanRow).Value = Nothing
                        .DGV.Item(colIndex, ChanRow).ReadOnly = True
                    Next
                Else
                    ' DataToCTCDCS decodes byte 13 as the first tone (0) and byte 14 as the second
                    ' (1); the second appears only when column 3 has a value.
                    .DGV.Item(2, ChanRow).Value = DataToCTCDCS(0, L, ReadData(L, 13))

                    If .DGV.Item(3, ChanRow).Value = Nothing Then
                        .DGV.Item(4, ChanRow).Value = Nothing
                    Else
                        .DGV.Item(4, ChanRow).Value = DataToCTCDCS(1, L, ReadData(L, 14))
                    End If

                    ' Each flag column picks item 0 or 1: one bit of byte 15, masked and divided
                    ' by itself, gives 0 or 1, so DataNum = &H18 selects item 1 in columns 5 and 6
                    ' and item 0 in columns 7 to 10. Column 11 uses bit 3 of byte 12.
                    DataNum = ReadData(L, 15)
                    .DGV.Item(5, ChanRow).Value = .Column5.Items(((DataNum And 8) / 8))
                    .DGV.Item(6, ChanRow).Value = .Column6.Items(((DataNum And 16) / 16))
                    .DGV.Item(7, ChanRow).Value = .Column7.Items(((DataNum And 32) / 32))
                    .DGV.Item(8, ChanRow).Value = .Column8.Items(((DataNum And 64) / 64))
                    .DGV.Item(9, ChanRow).Value = .Column9.Items(((DataNum And 4) / 4))
                    .DGV.Item(10, ChanRow).Value = .Column10.Items(((DataNum And 128) / 128))
                    .DGV.Item(11, ChanRow).Value = .Column11.Items(((ReadData(L, 12) And 8) / 8))
                    .DGV.Item(12, ChanRow).Value = DataToName(ChanRow)

                    ' Columns 2 onward are unlocked and whitened. Column 4 is the exception when
                    ' column 3 is empty, and it keeps its earlier read-only state.
                    For colIndex = 2 To (.DGV.Columns.Count - 1)
                        If (.DGV.Item(3, ChanRow).Value = Nothing) And (.DGV.Item(5, ChanRow).Value IsNot Nothing) And (colIndex = 4) Then
                            Continue For
                        Else
                            .DGV.Item(colIndex, ChanRow).ReadOnly = False
                            .DGV.Rows(ChanRow).Cells(colIndex).Style.BackColor = Color.White
                        End If
                    Next
                End If
            Next

        End With

        ReadBeginL = False
        With A
            ' ReadDataCheckB writes 0 back when byte 4 exceeds 9 or byte 7 exceeds &H3C.
            .ComboBox2.SelectedIndex = ReadDataCheckB(&HD3, 4, 9)
            .ComboBox3.SelectedIndex = ReadDataCheckB(&HD3, 7, &H3C)
            ' In each Try below, a stored value with no matching item makes SelectedIndex throw;
            ' the catch clears only that field's bits in ReadData and selects item 0, so buffer
            ' and form agree. AND 240 here keeps the high nibble that ComboBox15 reads.
            Try
                .ComboBox4.SelectedIndex = (ReadData(&HD3, 10) And 15)
            Catch ex As Exception
                ReadData(&HD3, 10) = ReadData(&HD3, 10) And 240
                .ComboBox4.SelectedIndex = 0
            End Try
            Try
                ' Byte 19 is offset by &H70, so &H70 is item 0 and &H73 is item 3; the catch
                ' restores 112, which is &H70.
                .ComboBox5.SelectedIndex = (ReadData(&HD3, 19) - &H70)
            Catch ex As Exception
                ReadData(&HD3, 19) = 112
                .ComboBox5.SelectedIndex = 0
            End Try
            Try
                .ComboBox6.SelectedIndex = ((ReadData(&HD3, 8) And 48) / 16)
            Catch ex As Exception
                ReadData(&HD3, 8) = ReadData(&HD3, 8) And 207
                .ComboBox6.SelectedIndex = 0
            End Try
            Try
                .ComboBox7.SelectedIndex = (ReadData(&HD3, 5) And 3)
            Catch ex As Exception
                ReadData(&HD3, 5) = ReadData(&HD3, 5) And 252
                .ComboBox7.SelectedIndex = 0
            End Try
            Try
                .ComboBox8.SelectedIndex = ((ReadData(&HD3, 6) And 128) / 128)
            Catch ex As Exception
                ReadData(&HD3, 6) = ReadData(&HD3, 6) And 127
                .ComboBox8.SelectedIndex = 0
            End Try
            Try
                .ComboBox13.SelectedIndex = ((ReadData(&HD3, 6) And 64) / 64)
            Catch ex As Exception
                ReadData(&HD3, 6) = ReadData(&HD3, 6) And 191
                .ComboBox13.SelectedIndex = 0
            End Try
            ' This catch selects item 0 but leaves byte 10 unchanged.
            Try
                .ComboBox15.SelectedIndex = ((ReadData(&HD3, 10) And 240) / 16)
            Catch ex As Exception
                .ComboBox15.SelectedIndex = 0
            End Try
            ' CheckBox2 is inverted: it is checked when bit 4 (&H10) of byte 5 is clear.
            .CheckBox1.Checked = (ReadData(&HD3, 5) And 64) <> 0
            .CheckBox2.Checked = (ReadData(&HD3, 5) And &H10) <> 16
            .CheckBox3.Checked = (ReadData(&HD3, 5) And 8) <> 0

            .CheckBox4.Checked = (ReadData(&HD3, 6) And 8) <> 0

            .CheckBox6.Checked = (ReadData(&HD3, 5) And &H20) <> 0

            .CheckBox7.Checked = (ReadData(&HD3, 6) And 4) <> 0

            .CheckBox8.Checked = (ReadData(&HD3, 9) And 1) <> 0

            Try
                ' Codes 0 and 2-6 map to items 0-5; codes 1 and 7-15 match no case, throw nothing
                ' and keep the previous selection. Byte 18 feeds ComboBox9 the same way.
                Select Case ReadData(&HD3, 17) And 15
                    Case 0
                        .ComboBox10.SelectedIndex = 0
                    Case 2
                        .ComboBox10.SelectedIndex = 1
                    Case 3
                        .ComboBox10.SelectedIndex = 2
                    Case 4
                        .ComboBox10.SelectedIndex = 3
                    Case 5
                        .ComboBox10.SelectedIndex = 4
                    Case 6
                        .ComboBox10.SelectedIndex = 5
                End Select
            Catch ex As Exception
                ReadData(&HD3, 17) = ReadData(&HD3, 17) And 240
                .ComboBox10.SelectedIndex = 0
            End Try
            Try

                Select Case ReadData(&HD3, 18) And 15
                    Case 0
                        .ComboBox9.SelectedIndex = 0
                    Case 2
                        .ComboBox9.SelectedIndex = 1
                    Case 3
                        .ComboBox9.SelectedIndex = 2
                    Case 4
                        .ComboBox9.SelectedIndex = 3
                    Case 5
                        .ComboBox9.SelectedIndex = 4
                    Case 6
                        .ComboBox9.SelectedIndex = 5
                End Select
            Catch ex As Exception
                ReadData(&HD3, 18) = ReadData(&HD3, 18) And 240
                .ComboBox9.SelectedIndex = 0
            End Try
            Try
                ' The high nibbles of bytes 17 and 18 feed ComboBox12 and ComboBox11; each catch
                ' clears only its own nibble with AND 15.
                .ComboBox12.SelectedIndex = ((ReadData(&HD3, 17) And 240) / 16)
            Catch ex As Exception
                ReadData(&HD3, 17) = ReadData(&HD3, 17) And 15
                .ComboBox12.SelectedIndex = 0
            End Try
            Try
                .ComboBox11.SelectedIndex = ((ReadData(&HD3, 18) And 240) / 16)
            Catch ex As Exception
                ReadData(&HD3, 18) = ReadData(&HD3, 18) And 15
                .ComboBox11.SelectedIndex = 0
            End Try
            HEXssF = ""
            ' Bytes 4-9 of row &HD5 are joined up to the first &HFF; Hex drops leading zeros, so
            ' bytes 01 02 03 FF give "123". Row &H8C below does the same over bytes 4-19.
            For I = 4 To 9

                If ReadData(&HD5, I) = &HFF Then Exit For
                HEXssF = HEXssF & Hex(ReadData(&HD5, I))
            Next
            .TextBox3.Text = HEXssF
            HEXssF = ""
            For I = 4 To 19
                If ReadData(&H8C, I) = &HFF Then Exit For
                HEXssF = HEXssF & Hex(ReadData(&H8C, I))
            Next

            .TextBox4.Text = HEXssF

            ' Bit 7 of byte 5 is cleared in the buffer after the controls were set, so ReadData
            ' holds it as 0 from here on.
            ReadData(&HD3, 5) = ReadData(&HD3, 5) And 127

        End With

        With A
            ' Buffer row 3 follows the channel-row rules for empty markers, range and offset mode,
            ' but fills TextBox5, TextBox6 and ComboBox17-25.
            HEXssF = FreqSS(3, 4)
            HEXssM = FreqSS(3, 8)
            DataNum = 0
            If HEXssF = "FFFFFFFF" Or HEXssF = "00000000" Then

                .TextBox5.Text = Nothing
            Else
                .ComboBox14.Items.Add(I + 1)
                Dim SSFREQ As Single = Val(HEXssF) / 100000
                If ((SSFREQ > RXFQMin) And (SSFREQ < RXFQMax)) Then
                Else
                    For x As Integer = 0 To (Com1Max - 1)
                        .ComboBox1.SelectedIndex = x
                    Next
                End If

                .TextBox5.Text = (Val(HEXssF) / 100000).ToString("N5", Globalization.CultureInfo.InvariantCulture)
            End If
            If HEXssM = "FFFFFFFF" Or (HEXssM = HEXssF) Then
                .TextBox6.Text = Nothing

            Else
                If HEXssF = "FFFFFFFF" Then GoTo Row3OffsetDone
                Select Case (ReadData(&H3, 15) And 3)
                    Case 0

                        HEXssM = CInt(HEXssF) + CInt(HEXssM)
                    Case 1
                        HEXssM = CInt(HEXssF) - CInt(HEXssM)
                    Case 2
                        HEXssM = CInt(HEXssF) + CInt(HEXssM)
                End Select
                ' "N5" gives five decimals, so 146.525 shows as "146.52500", with the "." that Val reads.
                .TextBox6.Text = (Val(HEXssM) / 100000).ToString("N5", Globalization.CultureInfo.InvariantCulture)
            End If
Row3OffsetDone:


            ' On an empty row 3 both text boxes get RXFQMin. ComboBox17-25 are assigned again from
            ' the row bytes below, and because TextBox6 is then not empty, ComboBox18 also takes
            ' the decoded tone; only the two text boxes keep these defaults.
            If .TextBox5.Text = Nothing Then
                .TextBox5.Text = RXFQMin.ToString("N5", Globalization.CultureInfo.InvariantCulture)
                .ComboBox17.Text = LangStr(1414)

                .TextBox6.Text = .TextBox5.Text
                .ComboBox18.Text = LangStr(1414)
                .ComboBox19.Text = .ComboBox19.Items(1)
                .ComboBox20.Text = .ComboBox20.Items(0)
                .ComboBox21.Text = .ComboBox21.Items(0)
                .ComboBox22.Text = .ComboBox22.Items(0)
                .ComboBox23.Text = .ComboBox23.Items(0)
                .ComboBox24.Text = .ComboBox24.Items(0)
                .ComboBox25.Text = .ComboBox25.Items(0)

            End If
            .ComboBox17.Text = DataToCTCDCS(0, 3, ReadData(&H3, 13))

            If .TextBox6.Text = Nothing Then
                .ComboBox18.Text = Nothing
                .ComboBox18.Enabled = False
            Else
                .ComboBox18.Text = DataToCTCDCS(1, 3, ReadData(&H3, 14))
            End If

            DataNum = ReadData(3, 15)
            .ComboBox19.Text = .ComboBox19.Items(((DataNum And 8) / 8))
            .ComboBox20.Text = .ComboBox20.Items(((DataNum And 16) / 16))
            .ComboBox21.Text = .ComboBox21.Items(((DataNum And 32) / 32))
            .ComboBox22.Text = .ComboBox22.Items(((DataNum And 4) / 4))
            .ComboBox23.Text = .ComboBox23.Items(((DataNum And 128) / 128))
            ' ReadDataCheckB resets a byte 16 past the last item, such as an empty row's &HFF, to 0.
            .ComboBox24.Text = .ComboBox24.Items(ReadDataCheckB(&H3, 16, .ComboBox24.Items.Count - 1))
            .ComboBox25.Text = .ComboBox25.Items(((ReadData(3, 12) And 8) / 8))
        End With

        With A

            .TextBox7.Text = DataToFMFreq(&H20)
            Try
                ' ComboBox26 is bit 4 of byte 6; the catch clears that bit with AND 239.
                .ComboBox26.SelectedIndex = ((ReadData(&HD3, 6) And 16) / 16)
            Catch ex As Exception
                ReadData(&HD3, 6) = ReadData(&HD3, 6) And 239
                .ComboBox26.SelectedIndex = 0
            End Try
        End With


        For I = 0 To A.FMDGV.Rows.Count - 1
            A.FMDGV.Item(1, I).Value = DataToFMFreq(I)
        Next
        ' ReadToLoad has no outer Try, so an exception anywhere above leaves Forminit True.
        Forminit = False

    End Sub
    ''' <summary>
    ''' Joins the NUMtoHEX text of bytes P+3 down to P of row L, highest offset first, and returns
    ''' "" on any exception.
    ''' </summary>
    Public Function FreqSS(L As Integer, P As Integer) As String
        'L 行 P 列
        Dim s As String = ""
        Try
            s = (NUMtoHEX(ReadData(L, (P + 3))) + NUMtoHEX(ReadData(L, (P + 2))) + NUMtoHEX(ReadData(L, (P + 1))) + NUMtoHEX(ReadData(L, (P))))
        Catch ex As Exception

        End Try
        Return s

    End Function
    ''' <summary>
    ''' Reads bytes P+1 and P as four characters. A leading F means off (Chinese text when LangFlag
    ''' is set); 8 gives "D", the next three characters and "N"; C does the same with "I"; anything
    ''' else is read as tenths, so "0885" becomes 88.5.
    ''' </summary>
    Public Function CTCss(L As Integer, P As Integer) As String
        'L 行 P 列
        Dim HEXssT As String = (NUMtoHEX(ReadData(L, (P + 1))) + NUMtoHEX(ReadData(L, (P))))
        Select Case Left(HEXssT, 1)
            Case "F"
                If LangFlag Then HEXssT = "关闭" Else HEXssT = "OFF"
            Case "8"
                HEXssT = ("D" & (Mid(HEXssT, 2, 3)) & "N")
            Case "C"
                HEXssT = ("D" & (Mid(HEXssT, 2, 3)) & "I")
            Case Else
                HEXssT = Format((Val(HEXssT) / 10), "0.0")
        End Select
        Return HEXssT

    End Function
    ''' <summary>
    ''' Returns byte p of row l after writing 0 into ReadData when the byte exceeds MX; MX itself is
    ''' kept.
    ''' </summary>
    Public Function ReadDataCheckB(l As Integer, p As Integer, MX As Byte) As Byte
        If ReadData(l, p) > MX Then ReadData(l, p) = 0
        Return ReadData(l, p)
    End Function
End Module
