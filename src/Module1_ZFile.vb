''' <summary>
''' Reads and writes the ReadData byte table as text files with one header line followed by one line
''' of space-separated hex pairs per row. File_Save first renders rows 3 to 243 into StrWrite
''' through SaveDatachang, then writes them after the header. File_Open reads a file through
''' DAT_Load into DAT, checks the header, and parses the lines back into rows starting at 3, so a
''' saved file reloads into the same rows. FormDataLoad fills rows from 5 onward with 12 bytes per
''' line taken from DataLoad.dat in the startup folder.
''' </summary>
Module Module1_ZFile
    Public DAT(2000) As String
    Public DATn As Integer
    Public DATpath As String
    Public StrWrite(1000) As String
    Public StrRead(1000) As String

    ''' <summary>
    ''' Reads every line of the file into D and leaves N as the line count. Returns False when the
    ''' file is not found or cannot be read, or has too many lines for D.
    ''' </summary>
    Public Function DAT_Load(ByVal FileName As String, ByVal D() As String, ByRef N As Integer, ByVal Disp As Boolean, ByVal Savecode As Boolean) As Boolean
        Try
            If Dir(FileName) = Nothing Then Return False
            Using objReader1 As New System.IO.StreamReader(FileName)
                N = 0
                Do
                    Tnow9 = My.Computer.Clock.TickCount
                    ' The final ReadLine returns Nothing, which is still stored, so the loop ends
                    ' one past the last line. The decrement below then gives the real line count:
                    ' a 3-line file ends with N = 3.
                    D(N) = objReader1.ReadLine()
                    N = N + 1
                Loop Until D(N - 1) Is Nothing
            End Using
            N = N - 1
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' 文件 打开
    ''' </summary>
    ''' <param name="FileName"></param>
    ''' <returns></returns>
    Public Function File_Open(ByVal FileName As String) As Boolean
        Dim s As String
        Dim j, I As Integer
        Runcode = DAT_Load(FileName, DAT, DATn, False, False)
        If Runcode = False Then
            Runss = LangStr(1220)
            GoTo Failed
        End If
        ' The header must match "[" & DatFirstName & "]" ignoring case, while File_Save writes
        ' C_Setting.DatFirstName1 as this line, so the two must agree for a saved file to reopen.
        If DAT(0) Is Nothing OrElse DAT(0).ToUpper <> ("[" & DatFirstName & "]").ToUpper Then
            Runss = LangStr(1219)
            GoTo Failed
        End If
        Try
            For I = 1 To DATn - 1
                s = Replace(DAT(I), " ", "") '-----去空格，得到16进制数的字符串

                For j = 0 To 19
                    ReadData(I + 3 - 1, j) = Val("&H" & Mid(s, (2 * j) + 1, 2))
                Next
            Next
            Return True
        Catch

        End Try
Failed:
        ' Failed loads and header mismatches arrive here with their LangStr message in Runss, and
        ' Forminit is cleared along with the False result.
        MMsgBox.FormMsgBox(ProgName, 12, Runss, 300, 160)
        Forminit = False
        Return False
    End Function

    Public Sub FormDataLoad()
        Dim s As String
        Dim I, j, L1 As Integer
        s = Application.StartupPath & "\DataLoad.dat"

        Try
            Dim objReader1 As New System.IO.StreamReader(s)
            I = 0
            Do
                StrRead(I) = objReader1.ReadLine()
                I = I + 1
            Loop Until StrRead(I - 1) Is Nothing
            objReader1.Close()
            L1 = I - 1
        Catch ex As Exception
            L1 = I - 1
        End Try

        For I = 1 To L1 - 1
            s = Replace(StrRead(I), " ", "") '-----去空格，得到16进制数的字符串
            For j = 0 To 11
                ReadData(4 + I, j) = Val("&H" & Mid(s, (2 * j) + 1, 2))
            Next
        Next

    End Sub

    ''' <summary>
    ''' 文件 保存
    ''' </summary>
    ''' <param name="FileName"></param>
    Public Sub File_Save(ByVal FileName As String)
        ' Rows are formatted first so that StrWrite matches the current ReadData; the file gets
        ' the header plus 241 lines for rows 3 to 243.
        SaveDatachang(3, 243)
        Dim objWriter1 As New System.IO.StreamWriter(FileName)
        objWriter1.WriteLine(C_Setting.DatFirstName1)
        objWriter1.Flush()
        For I = 3 To 243
            objWriter1.WriteLine(StrWrite(I))
            objWriter1.Flush()
        Next
        objWriter1.Close()
    End Sub
    Public Sub SaveDatachang(ByVal L1 As Integer, ByVal L2 As Integer)
        Dim Data_s As String
        For I = L1 To L2
            Data_s = ""
            For j = 0 To 19
                ' Each byte's HEXss text is followed by a space, and File_Open strips the
                ' resulting trailing space along with the others.
                Data_s = Data_s & HEXss(ReadData(I, j)) & " "
            Next
            StrWrite(I) = Data_s
        Next
    End Sub
End Module
