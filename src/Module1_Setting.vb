''' <summary>
''' Fills the option lists of form A's grid columns and combo boxes with LangStr text and generated
''' number ranges, and gives two routines that reset the form to default selections. A_Asetup must
''' run before NewLoad or NewLoad1, because their SelectedIndex values point into the lists it
''' builds, and an index past the end of a list throws. NewLoad also selects the first ComboBox1
''' entry and chooses index 4 in ComboBox5, where NewLoad1 chooses index 0.
''' </summary>
Module Module1_Setting
    Public CB1Flag As Boolean = False
    Public CHnum As Integer
    Public RXFQMax As Double
    Public RXFQMin As Double
    Public Com1Max As Integer
    Public ReadOrWrite As String
    Public Sub A_Asetup()
        ' Each list is cleared before it is filled, so repeated calls rebuild the items rather
        ' than append duplicates. The order of the Add calls fixes each item's index, and the
        ' reset routines select items by that index.
        With A
            'Data arrangement processing
            .Column5.Items.Clear() '亚音
            .Column5.Items.Add(LangStr(1415)) : .Column5.Items.Add(LangStr(1416))
            .Column6.Items.Clear() '亚音模式O=none 1=
            .Column6.Items.Add(LangStr(1414)) : .Column6.Items.Add(LangStr(1413))
            .Column7.Items.Clear() '亚音模式
            .Column7.Items.Add(LangStr(1411)) : .Column7.Items.Add(LangStr(1412))


            .Column8.Items.Clear() 'BCL
            .Column8.Items.Add(LangStr(1414)) : .Column8.Items.Add(LangStr(1413))
            .Column9.Items.Clear() 'DTMF
            .Column9.Items.Add(LangStr(1414)) : .Column9.Items.Add(LangStr(1413))

            .Column10.Items.Clear()
            .Column10.Items.Add(LangStr(1414)) : .Column10.Items.Add(LangStr(1413))

            .Column11.Items.Clear() '收信机、发射机
            .Column11.Items.Add(LangStr(1414)) : .Column11.Items.Add(LangStr(1413))

            .CTCDCS.Items.Clear()
            ' CTCIndexLoad has to fill CTCIndex before the three loops copy its entries 0 through
            ' 258 (259 items each) into CTCDCS, ComboBox17 and ComboBox18.
            Call CTCIndexLoad()
            For I = 0 To 258
                .CTCDCS.Items.Add(CTCIndex(I))
            Next
            ' ComBox 
            .ComboBox7.Items.Clear() '低功率/高功率LEVEL
            .ComboBox7.Items.Add(LangStr(1405)) : .ComboBox7.Items.Add(LangStr(1404)) : .ComboBox7.Items.Add(LangStr(1431))

            .ComboBox3.Items.Clear() '发射时间
            .ComboBox3.Items.Add(LangStr(1414))
            ' Index 0 is the LangStr(1414) entry, and indexes 1 to 60 hold 15, 30 … 900, so index
            ' n holds 15 × n; the default index 6 is 90.
            For I = 15 To 900 Step 15
                .ComboBox3.Items.Add(I)
            Next
            .ComboBox13.Items.Clear() 'VOX
            .ComboBox13.Items.Add(LangStr(1432)) : .ComboBox13.Items.Add(LangStr(1433))
            .ComboBox6.Items.Clear() 'BCL
            .ComboBox6.Items.Add(LangStr(1434)) : .ComboBox6.Items.Add(LangStr(1022)) : .ComboBox6.Items.Add(LangStr(1435))
            .ComboBox5.Items.Clear() 'VOX缓冲时间
            ' Produces 5, 10, 20, 40, 80 and 160 as Double values, because ^ yields Double, with
            ' 250 added at index 6; index 4 is 80 and index 0 is 5.
            For I = 0 To 5
                .ComboBox5.Items.Add(5 * 2 ^ I)
            Next
            .ComboBox5.Items.Add(250)
            .ComboBox10.Items.Clear() 'DTMF设置
            .ComboBox10.Items.Add(LangStr(1322)) : .ComboBox10.Items.Add(LangStr(1324)) : .ComboBox10.Items.Add(LangStr(1325)) : .ComboBox10.Items.Add(LangStr(1351)) : .ComboBox10.Items.Add(LangStr(1327)) : .ComboBox10.Items.Add(LangStr(1352))
            .ComboBox12.Items.Clear() 'MDC设置
            .ComboBox12.Items.Add(LangStr(1322)) : .ComboBox12.Items.Add(LangStr(1323)) : .ComboBox12.Items.Add(LangStr(1324)) : .ComboBox12.Items.Add(LangStr(1325)) : .ComboBox12.Items.Add(LangStr(1351)) : .ComboBox12.Items.Add(LangStr(1327)) : .ComboBox12.Items.Add(LangStr(1352))
            .ComboBox9.Items.Clear() 'BCL设置
            .ComboBox9.Items.Add(LangStr(1322)) : .ComboBox9.Items.Add(LangStr(1324)) : .ComboBox9.Items.Add(LangStr(1325)) : .ComboBox9.Items.Add(LangStr(1351)) : .ComboBox9.Items.Add(LangStr(1327)) : .ComboBox9.Items.Add(LangStr(1352))
            .ComboBox11.Items.Clear() '数字解码设置
            .ComboBox11.Items.Add(LangStr(1322)) : .ComboBox11.Items.Add(LangStr(1323)) : .ComboBox11.Items.Add(LangStr(1324)) : .ComboBox11.Items.Add(LangStr(1325)) : .ComboBox11.Items.Add(LangStr(1351)) : .ComboBox11.Items.Add(LangStr(1327)) : .ComboBox11.Items.Add(LangStr(1352))


            .ComboBox8.Items.Clear() '语言设置
            .ComboBox8.Items.Add(LangStr(1403)) : .ComboBox8.Items.Add(LangStr(1402))

            .ComboBox2.Items.Clear()
            ' The digits 0 to 9 make each item index equal to its value.
            For I = 0 To 9
                .ComboBox2.Items.Add(I)
            Next

            .ComboBox4.Items.Clear()
            .ComboBox4.Items.Add(LangStr(1414))
            ' Index 0 is the LangStr(1414) entry, then index n holds n for 1 to 9.
            For I = 1 To 9
                .ComboBox4.Items.Add(I)
            Next

            .ComboBox15.Items.Clear() ' 发射功率
            For I = 1 To 6
                ' Six steps of 0.5 are stored as one-decimal strings, "0.5" through "3.0"; I = 4
                ' gives "2.0".
                .ComboBox15.Items.Add(Format(I * 0.5, "0.0"))
            Next
            .ComboBox17.Items.Clear() '亚音设置值
            For I = 0 To 258
                .ComboBox17.Items.Add(CTCIndex(I))
            Next
            .ComboBox18.Items.Clear()
            For I = 0 To 258
                .ComboBox18.Items.Add(CTCIndex(I))
            Next

            .ComboBox19.Items.Clear() '亚音
            .ComboBox19.Items.Add(LangStr(1415)) : .ComboBox19.Items.Add(LangStr(1416))
            .ComboBox20.Items.Clear() '亚音模式O=none 1=
            .ComboBox20.Items.Add(LangStr(1414)) : .ComboBox20.Items.Add(LangStr(1413))
            .ComboBox21.Items.Clear() '亚音模式
            .ComboBox21.Items.Add(LangStr(1411)) : .ComboBox21.Items.Add(LangStr(1412))
            .ComboBox22.Items.Clear() '亚音模式
            .ComboBox22.Items.Add(LangStr(1414)) : .ComboBox22.Items.Add(LangStr(1413))
            .ComboBox23.Items.Clear()
            .ComboBox23.Items.Add(LangStr(1414)) : .ComboBox23.Items.Add(LangStr(1413))
            .ComboBox24.Items.Clear() '频率
            .ComboBox24.Items.Add("5K") : .ComboBox24.Items.Add("6.25K") : .ComboBox24.Items.Add("10K") : .ComboBox24.Items.Add("12.5K") : .ComboBox24.Items.Add("20K") : .ComboBox24.Items.Add("25K")


            .ComboBox25.Items.Clear() '非亚音
            .ComboBox25.Items.Add(LangStr(1414)) : .ComboBox25.Items.Add(LangStr(1413))
            .ComboBox26.Items.Clear()
            .ComboBox26.Items.Add(LangStr(1432)) : .ComboBox26.Items.Add(LangStr(1433))

        End With
    End Sub
    Public Sub NewLoad()
        With A
            ' The Try lets the reset continue when ComboBox1 has no items, where index 0 would
            ' throw.
            Try
                .ComboBox1.SelectedIndex = 0
            Catch ex As Exception

            End Try

            ' Column 0 keeps its contents, and every other cell in every row is set to Nothing.
            For I = 0 To .DGV.Rows.Count - 1
                For j = 1 To .DGV.Columns.Count - 1
                    .DGV(j, I).Value = Nothing
                Next
            Next
            ' Through A_Asetup's lists these select 5 in ComboBox2, 90 in ComboBox3, the
            ' LangStr(1414) entry in ComboBox4, 80 in ComboBox5, LangStr(1405) in ComboBox7 and
            ' LangStr(1402) in ComboBox8.
            .ComboBox2.SelectedIndex = 5
            .ComboBox3.SelectedIndex = 6
            .ComboBox4.SelectedIndex = 0
            .ComboBox5.SelectedIndex = 4
            .ComboBox7.SelectedIndex = 0
            .ComboBox8.SelectedIndex = 1


        End With
    End Sub
    Public Sub NewLoad1()
        With A
            ' The clearing is the same as in NewLoad, but with no ComboBox1 step it does not
            ' depend on ComboBox1 having items.
            For I = 0 To .DGV.Rows.Count - 1
                For j = 1 To .DGV.Columns.Count - 1
                    .DGV(j, I).Value = Nothing
                Next
            Next
            .ComboBox2.SelectedIndex = 5
            .ComboBox3.SelectedIndex = 6
            .ComboBox4.SelectedIndex = 0
            ' Index 0 selects 5 in ComboBox5, where NewLoad selects 80.
            .ComboBox5.SelectedIndex = 0
            .ComboBox7.SelectedIndex = 0
            .ComboBox8.SelectedIndex = 1


        End With
    End Sub
End Module
