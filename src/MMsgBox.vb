''' <summary>
''' Lays out the single shared AFmsg dialog according to a numeric Style, shows it modally and
''' returns MsgKey as it stands after the dialog closes. MsgKey starts at 99 on each call, styles 1
''' and 11 set it to 1, and an unlisted Style returns 0 without showing anything. Because the same
''' form instance is reused, changes a style makes that the default block does not reset, such as
''' Label1's position and Button1's visibility, carry over into later calls.
''' </summary>
Module MMsgBox
    Public MsgKey As Integer
    Public FormMsgBoxStyle As Integer
    Public FormMsgBoxbuttoncode As Integer = 0
    Public FormMsgBoxbutton1 As Integer

    Public Function FormMsgBox(Title As String, Style As Integer, str As String,
               Mwidth As Integer, Mheight As Integer) As Integer

        Dim Tcost As Double

        FormMsgBoxbutton1 = 0

        Application.DoEvents()
        Sleep(10)

        With AFmsg
            AFmsg.Text = Title
            FormMsgBoxStyle = Style

            .BNReTry.Text = LS(1434, LSid)
            MsgKey = 99
            .Width = 300
            .Height = 160
            .StartPosition = FormStartPosition.CenterScreen

            ' Every button is moved to Top 300, below the default 160-pixel height, so only the
            ' buttons a style brings back up appear inside the dialog.
            .BNcancel.Top = 300
            .BNcancel4.Top = 300
            .BNReTry.Top = 300
            .Button1.Top = 300
            .BNyes.Top = 300
            .BNno.Top = 300

            .BNyes.Text = LangStr(1001)
            .BNno.Text = LangStr(1002)
            .Button1.Text = LangStr(1001)

            Select Case Style
                Case 1
                    .Width = Mwidth
                    .Height = Mheight
                    .StartPosition = FormStartPosition.Manual
                    ' Anchors the dialog near the right edge of form A: with A at X 100, A's width
                    ' 800 and Mwidth 300, Left is 100 + 800 - 300 - 70 = 530.
                    .Location = New Point(A.Location.X + A.Width - Mwidth - 70, A.Location.Y + 70)
                    .BNno.Top = 88
                    .BNno.Left = 180
                    .BNyes.Top = 88
                    .BNyes.Left = 85

                    .BNyes.Text = LangStr(1001)
                    .BNno.Text = LangStr(1002)
                    .Label1.Text = "         " & str
                    .BNyes.Enabled = True
                    MsgKey = 1
                Case 11
                    .Width = Mwidth
                    .Height = Mheight
                    .StartPosition = FormStartPosition.Manual
                    ' Same layout as style 1, but anchored 70 pixels in from A's left edge.
                    .Location = New Point(A.Location.X + 70, A.Location.Y + 70)
                    .BNno.Top = 88
                    .BNno.Left = 180
                    .BNyes.Top = 88
                    .BNyes.Left = 85

                    .BNyes.Text = LangStr(1001)
                    .BNno.Text = LangStr(1002)
                    .Label1.Text = "         " & str
                    .BNyes.Enabled = True
                    MsgKey = 1
                Case 12
                    .Width = Mwidth
                    .Height = Mheight
                    .Button1.Left = 160
                    .Button1.Top = 84
                    .Label1.Text = "         " & str
                Case 2
                    .Width = Mwidth
                    .Height = Mheight
                    .StartPosition = FormStartPosition.Manual
                    .Location = New Point(AFRW.Location.X + 70, AFRW.Location.Y + 70)
                    .Button1.Left = 160
                    .Button1.Top = 84
                    .Label1.Text = "         " & str
                    ' Seconds since TnowRW, from TickCount milliseconds, so 1500 ms gives 1.5; the
                    ' value is added to the title only when Debug is True.
                    Tcost = (My.Computer.Clock.TickCount - TnowRW) / 1000
                    If Debug = True Then AFmsg.Text = Title & ", 使用" & Math.Round(Tcost, 2) & "秒"

                Case 21
                    .StartPosition = FormStartPosition.Manual
                    .Location = New Point(AFRW.Location.X + 70, AFRW.Location.Y + 70)

                    .Button1.Visible = True
                    .Label1.Text = "         " & str
                    .BNcancel4.Top = 88
                    .BNReTry.Top = 88
                    .BNReTry.Left = 85
                    .BNcancel4.Left = 180
                    .BNReTry.Focus()

                Case 213
                    ' No Location is set, so the Manual start keeps wherever the dialog was last
                    ' placed.
                    .StartPosition = FormStartPosition.Manual

                    .Button1.Visible = True
                    .Label1.Top = 23
                    .Label1.Left = 25

                    .Label1.Text = str

                Case 3
                    .BNyes.Text = LangStr(1525)
                    .BNno.Text = LangStr(1526)
                    .BNcancel.Text = LangStr(1527)
                    .Width = 320
                    .Height = 160
                    .Label1.Text = "         " & str
                    .BNyes.Left = 45
                    .BNno.Left = 125
                    .BNcancel.Left = 205
                    .BNyes.Top = 90
                    .BNno.Top = 90
                    .BNcancel.Top = 90
                    .BNno.Focus()
                Case 4
                    .Width = 300
                    .Height = 160
                    .Label1.Text = "         " & str
                    .Label1.Top = 25
                    .Label1.Left = 25
                Case 5
                    .Label1.Top = 25
                    .Height = 170
                    .Button1.Visible = True
                    .Button1.Top = 100
                    .Label1.Text = "         " & str
                Case Else
                    Return (0)
            End Select

            ' Blocks until AFmsg closes; MsgKey is read only after that.
            .ShowDialog()
            Application.DoEvents()
            Sleep(10)
            ' Button1 is re-enabled and focused after the dialog has closed, so this only affects
            ' the next showing.
            If Style = 2 Then
                .Button1.Enabled = True
                .Button1.Focus()
            End If
        End With

        Return (MsgKey)

    End Function

End Module
