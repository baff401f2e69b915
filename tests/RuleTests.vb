''' <summary>
''' The rules and error paths that the jobs rest on: the entry decoder's two layouts, the settings
''' decoder's fallback, the view's handling of items with no status, and the ini file.
''' </summary>
Public Class RuleTests

    <Fact>
    Public Sub DetectData_ReadsBothLayoutsScalesToTheMaximumGainAndKeepsTheLastWaveName()
        Dim D As New DetectData
        ' Bit 7 of byte 1 clear: gain in byte 0, ratio byte 3 / byte 1; gain 3 doubles to gain 4.
        D.SetData(New Byte() {3, 10, &H82, 8, &HE8, 3, &HC0, &HA8}, 4)
        Assert.Equal({3, 2}, {D.GainIndex, D.ResultStatus})
        Assert.Equal(0.8!, D.ValidRatio)
        Assert.Equal(200.0!, D.AmpV)
        Assert.Equal("120000", D.WaveFileName)
        ' Bit 7 set: gain in byte 3, ratio 0x0110 / 10000; bits 4-6 of byte 2 are not the status.
        D.SetData(New Byte() {&H10, &H81, &H71, 4, &HE8, 3, 0, 0}, 4)
        Assert.Equal({4, 1}, {D.GainIndex, D.ResultStatus})
        Assert.Equal(0.0272!, D.ValidRatio)
        Assert.Equal(100.0!, D.AmpV)
        Assert.Equal("120000", D.WaveFileName)
        ' Bits 4-6 of byte 2 are bits 16-18 of the recording's second.
        D.SetData(New Byte() {4, 10, &H90, 8, 0, 0, 0, 0}, 4)
        Assert.Equal("181216", D.WaveFileName)
    End Sub

    <Fact>
    Public Sub DetectSet_FallsBackToTheFirstAveragingModeAbove2()
        Dim S As New DetectSet
        S.SetData(New Byte() {1, 0, 0, 0, 0, 0, 0, 0, 0, 0, &H39, &H30, 1, 0, 0, 0})
        Assert.Equal("中值", S.AmpVAvegMode)
        Assert.Equal(123.45!, S.FreqValue)
        S.SetData(New Byte() {1, 0, 0, 0, 0, 0, 0, 0, 0, 0, &H39, &H30, 3, 0, 0, 0})
        Assert.Equal("平均值", S.AmpVAvegMode)
    End Sub

    <Fact>
    Public Sub View_LeavesItemsWithStatus0OutOfEveryStatisticButDrawsThem()
        RunUi(Sub() OpenView(NewFolder(Entry(1000, 0), Entry(6000, 0), Entry(2000, 0)),
                             Sub(V)
                                 Assert.Equal("探测项数：3 项", Lines(V)(1))
                                 Assert.DoesNotContain(Lines(V), Function(L) L.StartsWith("幅值"))
                                 ' The full scale stays at 300 mV, and 600 mV is capped.
                                 Assert.Equal({"0%", "3%", "12%"}, {V.LabelZB_0.Text, V.LabelZB_1.Text, V.LabelZB_4.Text})
                                 Assert.Equal({85, 254}, {V.PictureTip_0.Height, V.PictureTip_1.Height})
                                 Assert.False(V.PictureTip_3.Visible)
                                 Assert.False(V.ButtonRight.Enabled)
                             End Sub))
    End Sub

    <Fact>
    Public Sub Ini_ReadGivesTheDefaultForAMissingFileSectionOrKey()
        Dim Ini As String = Path.GetTempFileName()
        File.Delete(Ini)
        Assert.Equal("d", WR_Ini.ReadOneString("系统参数", "MatLab", "d", Ini))
        File.WriteAllText(Ini, "[其他]" & vbCrLf & "MatLab=否" & vbCrLf & "[系统参数]" & vbCrLf & "帧延时mS = 200" & vbCrLf)
        Assert.Equal("d", WR_Ini.ReadOneString("系统参数", "MatLab", "d", Ini))
        Assert.Equal("d", WR_Ini.ReadOneString("缺少", "MatLab", "d", Ini))
        Assert.Equal("200", WR_Ini.ReadOneString("系统参数", "帧延时mS", "d", Ini))
    End Sub

    <Fact>
    Public Sub Ini_WriteAddsFileSectionAndKeyAndKeepsTheRest()
        Dim Ini As String = Path.GetTempFileName()
        File.Delete(Ini)
        WR_Ini.WriteOneString("系统参数", "MatLab", "安装", Ini)
        Assert.Equal({"[系统参数]", "MatLab=安装"}, File.ReadAllLines(Ini))
        WR_Ini.WriteOneString("其他", "a", "1", Ini)
        WR_Ini.WriteOneString("系统参数", "曲线频谱图", "是", Ini)
        WR_Ini.WriteOneString("系统参数", "MatLab", "否", Ini)
        Assert.Equal({"[系统参数]", "MatLab=否", "曲线频谱图=是", "[其他]", "a=1"}, File.ReadAllLines(Ini))
    End Sub
End Class
