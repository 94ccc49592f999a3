''' <summary>
''' A's Load reads DataLoad.dat from Application.StartupPath, the folder of the program the process
''' started; in a test host that is the host's own folder. So the start runs in a process of this
''' assembly (Main below), beside the DataLoad.dat that the build put here.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub Start_fills_the_window()
        Dim Info As New ProcessStartInfo("mono", """" & New Uri(GetType(StartTests).Assembly.CodeBase).LocalPath & """") With {
            .UseShellExecute = False, .RedirectStandardError = True}
        Using P = Process.Start(Info)
            Dim Err = P.StandardError.ReadToEndAsync()
            Assert.True(P.WaitForExit(60000), "the start did not end")
            Assert.True(P.ExitCode = 0, Err.Result)
        End Using
    End Sub

    Public Shared Sub Main()
        Dim F = MainForm()
        With F
            Assert.Equal(128, .DGV.Rows.Count)
            Assert.Equal(128, .DGV(0, 127).Value)
            Assert.Equal(32, .FMDGV.Rows.Count)
            Assert.Equal({"136-174", "400-480"}, .ComboBox1.Items.Cast(Of String))
            Assert.Equal(259, .CTCDCS.Items.Count)
            Assert.Equal("D754I", .ComboBox18.Items(258))
            Assert.Equal(61, .ComboBox3.Items.Count)
            ' NewLoad's defaults: squelch 5, TOT 90, VOX delay 80.
            Assert.Equal("5", .ComboBox2.Text)
            Assert.Equal("90", .ComboBox3.Text)
            Assert.Equal("80", .ComboBox5.Text)
            ' DataLoad.dat's four channels, line n at grid row n; TX is RX plus the stored offset.
            Assert.Null(.DGV(1, 0).Value)
            Assert.Equal({146.525, 146.55, 144.5, 155.25}, {1, 2, 3, 4}.Select(Function(N) CDbl(F.DGV(1, N).Value)))
            Assert.Equal({146.525, 147.15, 144.5, 155.25}, {1, 2, 3, 4}.Select(Function(N) CDbl(F.DGV(3, N).Value)))
            Assert.Equal(LangStr(1414), .DGV(2, 1).Value)
            Assert.Null(.DGV(1, 5).Value)
            Assert.True(.DGV(2, 5).ReadOnly)
        End With
    End Sub
End Class
