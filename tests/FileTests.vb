Imports System.IO

''' <summary>
''' File_Save and File_Open, as the File menu runs them.
''' </summary>
Public Class FileTests
    <Fact>
    Public Sub Save_then_open_gives_back_the_same_rows()
        MainForm()
        Dim Name = Path.GetTempFileName()
        For R = 3 To 243
            For B = 0 To 19
                ReadData(R, B) = (R * 5 + B) Mod 256
            Next
        Next
        File_Save(Name)
        Dim Saved = ReadData.Clone()
        Array.Clear(ReadData, 0, ReadData.Length)
        Assert.True(File_Open(Name))
        Assert.Equal(Saved, ReadData)
        File.Delete(Name)
    End Sub

    ' File_Open's message, shown in AFmsg; a timer on the dialog's loop reads and closes it.
    Private Shared Function Refused(Name As String) As String
        Dim Message As String = Nothing
        Dim Before = ReadData.Clone()
        Using T As New Timer With {.Interval = 50}
            AddHandler T.Tick, Sub()
                                   If Not Forms.AFmsg.Visible Then Exit Sub
                                   Message = Forms.AFmsg.Label1.Text.Trim()
                                   Forms.AFmsg.Close()
                               End Sub
            T.Start()
            Assert.False(File_Open(Name))
        End Using
        Assert.Equal(Before, ReadData)
        Return Message
    End Function

    <Fact>
    Public Sub A_wrong_header_or_a_missing_file_is_refused_with_its_message()
        Dim Name = Path.GetTempFileName()
        File.WriteAllLines(Name, {"[Other]", "57 00 00 10 01 02"})
        Assert.Equal(LangStr(1219), Refused(Name))
        File.Delete(Name)
        Assert.Equal(LangStr(1220), Refused(Name))
    End Sub
End Class
