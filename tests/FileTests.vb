Imports System.IO

''' <summary>
''' File_Save and File_Open, as the File menu runs them.
''' </summary>
Public Class FileTests
    <Fact>
    Public Sub Save_then_open_gives_back_the_same_rows()
        MainForm()
        Dim Name = Path.GetTempFileName()
        ' Rows 3 to 243 get varied bytes so that a misplaced row or byte shows up.
        For R = 3 To 243
            For B = 0 To 19
                ReadData(R, B) = (R * 5 + B) Mod 256
            Next
        Next
        File_Save(Name)
        Dim Saved = ReadData.Clone()
        ' Clearing first proves that File_Open, not leftover data, refills ReadData.
        Array.Clear(ReadData, 0, ReadData.Length)
        Assert.True(File_Open(Name))
        Assert.Equal(Saved, ReadData)
        File.Delete(Name)
    End Sub

    ' File_Open's message; the window's data stays as it was.
    Private Shared Function Refused(Name As String) As String
        ' A refused file must leave ReadData exactly as before.
        Dim Before = ReadData.Clone()
        Dim Message = DialogOf(Sub() Assert.False(File_Open(Name)))
        Assert.Equal(Before, ReadData)
        Return Message
    End Function

    <Fact>
    Public Sub A_wrong_header_or_a_missing_file_is_refused_with_its_message()
        ' The wrong header gives message 1219; once the file is deleted, the same name gives 1220.
        Dim Name = Path.GetTempFileName()
        File.WriteAllLines(Name, {"[Other]", "57 00 00 10 01 02"})
        Assert.Equal(LangStr(1219), Refused(Name))
        File.Delete(Name)
        Assert.Equal(LangStr(1220), Refused(Name))
    End Sub
End Class
