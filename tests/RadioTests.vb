Imports System.IO

''' <summary>
''' Runs through the stand-in radio that stubs/radio.sh starts: RADIO_PORT is the program's end of
''' the line, RADIO_IMAGE the radio's memory.
''' </summary>
Public Class RadioTests
    Private Shared ReadOnly ImageFile As String = Environment.GetEnvironmentVariable("RADIO_IMAGE")

    ' An image of varied bytes whose password is "123456".
    Private Shared Function MakeImage() As Byte()
        Dim Img(&HD4F) As Byte
        For I = 0 To Img.Length - 1
            Img(I) = (I * 7 + I \ 256) Mod 256
        Next
        For I = 0 To 5
            Img(&HD26 + I) = MCodeWRITE(CStr(I + 1))
        Next
        File.WriteAllBytes(ImageFile, Img)
        Return Img
    End Function

    ' Connect1 and SendStart1 with this password; True when the radio accepted it.
    Private Shared Function Connect(Password As String) As Boolean
        COMclose()
        Forms.A.SerialPort1.PortName = Environment.GetEnvironmentVariable("RADIO_PORT")
        Forms.A.TextBox1.Text = Password
        Forms.AFRW.Dispose()
        Assert.True(COMopen(True))
        Assert.True(Connect1())
        Assert.True(SendStart1())
        Return PassWordFlag
    End Function

    <Fact>
    Public Sub Read_returns_the_image()
        MainForm()
        Dim Img = MakeImage()
        Assert.True(Connect("123456"))
        Assert.True(ReadFQData(3, &HF3))
        COMclose()
        For R = 3 To 215
            For B = 0 To 15
                Assert.Equal(Img((R - 3) * 16 + B), CopyReadData(R, B + 4))
            Next
        Next
    End Sub

    <Fact>
    Public Sub Write_then_read_returns_what_was_written_with_the_new_password()
        MainForm()
        MakeImage()
        For R = 3 To 215
            For B = 4 To 19
                ReadData(R, B) = (R + B * 3) Mod 256
            Next
        Next
        Forms.A.TextBox2.Text = "AB12"
        Assert.True(Connect("123456"))
        Assert.True(WriteData(3, &HF3))
        Forms.A.TextBox2.Text = ""

        Dim Img = File.ReadAllBytes(ImageFile)
        Assert.Equal({&H48, &H47, &HC, &HD, &HFF, &HFF}, Img.Skip(&HD26).Take(6).Select(Function(B) CInt(B)))
        Assert.False(Connect("123456"))
        Assert.True(Connect("AB12"))
        Assert.True(ReadFQData(3, &HF3))
        COMclose()
        For R = 3 To 215
            For B = 4 To 19
                Assert.Equal(ReadData(R, B), CopyReadData(R, B))
                Assert.Equal(ReadData(R, B), Img((R - 3) * 16 + B - 4))
            Next
        Next
    End Sub

    <Fact>
    Public Sub A_wrong_password_is_refused()
        MainForm()
        MakeImage()
        Assert.False(Connect("654321"))
    End Sub

    ' Read from the menu and AFRW's button, as a user runs it, with no line at the port, then with a
    ' line that nothing answers, after a run that left Runcode and PassWordFlag True.
    <Fact>
    Public Sub No_line_opens_Acom_and_no_answer_fails_to_connect()
        MainForm()
        COMclose()
        Dim Read = Sub()
                       Forms.A.ReadToolStripMenuItem.PerformClick()
                       Forms.AFRW.Button1.PerformClick()
                   End Sub
        Dim Silent = Path.Combine(Path.GetTempPath(), "Analog1-silent")
        File.Delete(Silent)
        Forms.A.SerialPort1.PortName = Silent
        Assert.Equal("Acom", DialogOf(Read))
        Dim Line = Process.Start("socat", "pty,raw,echo=0,link=" & Silent & " pty,raw,echo=0")
        Try
            Do Until File.Exists(Silent)
                Threading.Thread.Sleep(50)
            Loop
            Runcode = True
            Assert.Equal(LangStr(1417), DialogOf(Read))
            PassWordFlag = True
            Assert.False(SendStart1())
            Assert.False(PassWordFlag)
        Finally
            Line.Kill()
            File.Delete(Silent)
        End Try
    End Sub
End Class
