''' <summary>
''' Short texts by id, Chinese and English.
''' </summary>
Module C_Lang
    ''' <summary>
    ''' Uses the module-wide LSid from C_Setting, so the result follows the language chosen at
    ''' start.
    ''' </summary>
    Public Function LangStr(id As Integer) As String
        Return LS(id, LSid)
    End Function

    ''' <summary>
    ''' The LSid parameter shadows the module-wide one, so a caller can ask for either language; an
    ''' id with no case keeps s as two empty strings.
    ''' </summary>
    Public Function LS(id As Integer, LSid As Integer) As String
        Dim s() As String = {"", ""}
        Select Case id
            Case 1001 : s = {"确定", "OK"}
            Case 1002 : s = {"取消", "Cancel"}
            Case 1022 : s = {"载波", "Carrier"}
            Case 1219 : s = {"不是本程序的数据文件", "Not a data file of this program"}
            Case 1220 : s = {"文件不存在", "File not found"}
            Case 1322 : s = {"无", "None"}
            Case 1323 : s = {"报警", "Alarm"}
            Case 1324 : s = {"监听", "Monitor"}
            Case 1325 : s = {"扫描", "Scan"}
            Case 1327 : s = {"功率", "Power"}
            Case 1351 : s = {"声控", "VOX"}
            Case 1352 : s = {"收音机", "FM radio"}
            Case 1402 : s = {"中文", "Chinese"}
            Case 1403 : s = {"英文", "English"}
            Case 1404 : s = {"高", "High"}
            Case 1405 : s = {"低", "Low"}
            Case 1411 : s = {"宽带", "Wide"}
            Case 1412 : s = {"窄带", "Narrow"}
            Case 1413 : s = {"开", "ON"}
            Case 1414 : s = {"关闭", "OFF"}
            ' 1415 and 1416 give the same texts as 1404 and 1405, and the grid's column 5 is
            ' checked against these two ids.
            Case 1415 : s = {"高", "High"}
            Case 1416 : s = {"低", "Low"}
            Case 1417 : s = {"连接失败", "Connection failed"}
            Case 1418 : s = {"读取完成", "Read complete"}
            Case 1419 : s = {"读取失败", "Read failed"}
            Case 1420 : s = {"写入完成", "Write complete"}
            Case 1421 : s = {"写入失败", "Write failed"}
            Case 1422 : s = {"密码错误", "Wrong password"}
            Case 1431 : s = {"中", "Mid"}
            Case 1432 : s = {"禁用", "Disabled"}
            Case 1433 : s = {"启用", "Enabled"}
            Case 1434 : s = {"关", "Off"}
            Case 1435 : s = {"亚音", "Tone"}
            Case 1525 : s = {"是", "Yes"}
            Case 1526 : s = {"否", "No"}
            Case 1527 : s = {"取消", "Cancel"}
        End Select
        ' s always has two elements, so an LSid other than 0 or 1 throws IndexOutOfRangeException.
        Return s(LSid)
    End Function
End Module
