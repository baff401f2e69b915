''' <summary>
''' One test a job of the program, each through FormMain and the forms it opens, as a user drives them.
''' </summary>
Public Class JobTests

    <Fact>
    Public Sub Start_ListsTheFoldersRecordsByTheirDecodedNames()
        ' TwelveItems gives the folder of records that the view tests open; the extra files added
        ' here show what ShowFolder leaves out.
        Dim Folder As String = TwelveItems()
        ' Neither this recording nor notes.txt may appear in the list, because ShowFolder lists
        ' only .BIN files whose names are hex digits alone.
        File.WriteAllBytes(Path.Combine(Folder, RecordingName), New Byte(99) {})
        File.WriteAllText(Path.Combine(Folder, "notes.txt"), "")
        RunUi(Sub()
                  ' The check is queued before Module1.Main because Main runs Application.Run,
                  ' which returns only once FormMain closes; closing the form inside the check is
                  ' what lets Main return.
                  WhenShown(Of FormMain)(Sub(F)
                                             Assert.Equal(Folder, F.Label_View.Text)
                                             ' The single entry is the record's display name from
                                             ' ConvertName, the same string
                                             ' ConvertName_DecodesTypeDeviceAndTimeOfDay expects
                                             ' for RecordName.
                                             Assert.Equal({"120000_141_0"}, F.ListBoxRecords.Items.Cast(Of String)().ToArray())
                                             F.Close()
                                         End Sub)
                  Module1.Main({Folder})
              End Sub)
    End Sub

    <Fact>
    Public Sub View_ShowsSummaryAxisAndTheBarsCentredOnTheLargestAmplitude()
        RunUi(Sub() OpenView(TwelveItems(), Sub(V)
                                                ' The times are 3600, 7200 and 10800 seconds after
                                                ' the device's 2000-01-01 epoch, as
                                                ' Seconds_To_DateTimeS renders them; 5秒 and 最小值 are
                                                ' index 2 of DetectTimeConst and AvegModeConst; the
                                                ' largest difference is 600 − 100 = 500 mV, and 500
                                                ' / 365.45 = 136.82%.
                                                Assert.Equal({"仪器序号：LVR7_141",
                                                              "探测项数：12 项          幅值平均值：365.45mV",
                                                              "首项探测时间：2000-01-01 01:00:00",
                                                              "末项探测时间：2000-01-01 02:00:00",
                                                              "结果存储时间：2000-01-01 03:00:00",
                                                              "单项探测时长：5秒   取值算法：最小值",
                                                              "CZT 频宽：50Hz      CZT 点数：512",
                                                              "探测频点：123.45Hz      放大器增益：24dB",
                                                              "幅值最大点在第 11 项  幅值：600.0mV",
                                                              "幅值最小点在第 01 项  幅值：100.0mV",
                                                              "幅值最大差值：500.00mV，是平均值的 136.82%"}, Lines(V))
                                                ' 600 mV gives a 1000 mV full scale.
                                                Assert.Equal({"0%", "10%", "20%", "30%", "40%"},
                                                             {V.LabelZB_0.Text, V.LabelZB_1.Text, V.LabelZB_2.Text, V.LabelZB_3.Text, V.LabelZB_4.Text})
                                                ' Items 3 to 12: index 10 centred, clamped to the end.
                                                Assert.Equal("3", V.LabelNo_01.Text)
                                                Assert.Equal("12", V.LabelNo_10.Text)
                                                ' Bars are 254 pixels at full scale (see the capped
                                                ' bar in Scroll_MovesTheTenBarWindowByOneItem), so
                                                ' 51 pixels is about a fifth of the 1000 mV scale.
                                                Assert.Equal(51, V.PictureTip_0.Height)
                                                Assert.Equal(New Point(V.PictureTip_8.Left, 166), V.PictureTip_8.Location)
                                                Assert.Equal(Color.DarkRed, V.PictureTip_0.BackColor)
                                                Assert.Equal(Color.Lime, V.PictureTip_1.BackColor)
                                                Assert.Equal("80%", V.LabelPercent_9.Text)
                                                ' The window already ends at item 12 of 12, so only
                                                ' the left button can move it.
                                                Assert.True(V.ButtonLeft.Enabled)
                                                Assert.False(V.ButtonRight.Enabled)
                                            End Sub))
    End Sub

    <Fact>
    Public Sub ExtraInfo_AsksFirstThenListsSensorAndNotes_OrNothingWhenCancelledOrClosed()
        RunUi(Sub()
                  Dim Folder As String = TwelveItems()
                  ' OpenRecord sets InputOver to 1 when this box is checked, and that is what
                  ' brings up FormInput before the view.
                  Main.CheckBoxInfo.Checked = True
                  ' The dialog is modal, so its handler has to be queued before OpenView shows it.
                  WhenShown(Of FormInput)(Sub(F)
                                              ' The title is the device name from DetectNo_S
                                              ' ("141", formatted "000") with 附加信息 added.
                                              Assert.Equal("LVR7_141附加信息", F.Text)
                                              F.TextBoxSensor.Text = "S-17"
                                              F.TextBoxInfo.Text = "pipe A" & vbCrLf & "near valve"
                                              F.ButtonEntry.PerformClick()
                                          End Sub)
                  OpenView(Folder, Sub(V)
                                       ' The sensor is added to the first summary line rather than
                                       ' given a line of its own.
                                       Assert.Equal("仪器序号：LVR7_141    传感器：S-17", Lines(V)(0))
                                       ' The notes follow the 11 summary lines, one line for each
                                       ' line typed into TextBoxInfo.
                                       Assert.Equal({"pipe A", "near valve"}, Lines(V).Skip(11).ToArray())
                                   End Sub)
                  WhenShown(Of FormInput)(Sub(F)
                                              ' The sensor typed the last time is offered again
                                              ' when the dialog reopens.
                                              Assert.Equal("S-17", F.TextBoxSensor.Text)
                                              ' Leaving with Exit drops the extra information, so
                                              ' the next view shows the plain 11 lines.
                                              F.ButtonExit.PerformClick()
                                          End Sub)
                  OpenView(Folder, Sub(V)
                                       Assert.Equal("仪器序号：LVR7_141", Lines(V)(0))
                                       Assert.Equal(11, Lines(V).Length)
                                   End Sub)
                  ' Closed by its window's close box, the dialog lets the view open too.
                  WhenShown(Of FormInput)(Sub(F) F.Close())
                  OpenView(Folder, Sub(V) Assert.Equal(11, Lines(V).Length))
              End Sub)
    End Sub

    <Fact>
    Public Sub RmsDeviation_IsListedWhenChecked()
        RunUi(Sub()
                  Main.CheckBoxJFC.Checked = True
                  ' 145.62 / 365.45 = 39.85%, measured against the same average the summary shows.
                  OpenView(TwelveItems(), Sub(V) Assert.Equal("幅值均方差值：145.62mV，是平均值的 39.85%", Lines(V).Last()))
              End Sub)
    End Sub

    <Fact>
    Public Sub Scroll_MovesTheTenBarWindowByOneItem()
        RunUi(Sub() OpenView(TwelveItems(), Sub(V)
                                                ' The view opens on items 3 to 12, so two steps left
                                                ' bring it to items 1 to 10.
                                                V.ButtonLeft.PerformClick()
                                                V.ButtonLeft.PerformClick()
                                                Assert.Equal("1", V.LabelNo_01.Text)
                                                Assert.Equal("10", V.LabelNo_10.Text)
                                                ' Index 1: 1200 mV is capped at full height, and status 0 is red.
                                                Assert.Equal(254, V.PictureTip_1.Height)
                                                Assert.Equal(Color.Red, V.PictureTip_1.BackColor)
                                                ' At item 1 the window cannot go further left; one
                                                ' step right brings it to items 2 to 11 and enables
                                                ' both buttons.
                                                Assert.False(V.ButtonLeft.Enabled)
                                                V.ButtonRight.PerformClick()
                                                Assert.Equal("2", V.LabelNo_01.Text)
                                                Assert.True(V.ButtonLeft.Enabled)
                                                Assert.True(V.ButtonRight.Enabled)
                                            End Sub))
    End Sub

    <Fact>
    Public Sub Play_TurnsTheRecordingIntoAWavAndPlaysIt_OrNothingWithoutOne()
        Dim Folder As String = TwelveItems()
        Dim Recording As String = Path.Combine(Folder, RecordingName)
        Dim Wav As String = Path.ChangeExtension(Recording, ".WAV")
        ' 4001 bytes: CreateWavFile drops the odd last byte (4001 And Not 1 = 4000), so the RIFF
        ' size is 36 + 4000 = 4036 and the data size is 4000.
        File.WriteAllBytes(Recording, Enumerable.Range(0, 4001).Select(Function(i) CByte(i And 255)).ToArray())
        RunUi(Sub() OpenView(Folder, Sub(V)
                                         DoubleClick(V.PictureTip_0)
                                         Dim Bytes() As Byte = File.ReadAllBytes(Wav)
                                         Assert.Equal("RIFF", Encoding.ASCII.GetString(Bytes, 0, 4))
                                         Assert.Equal(4036, BitConverter.ToInt32(Bytes, 4))
                                         Assert.Equal("WAVEfmt ", Encoding.ASCII.GetString(Bytes, 8, 8))
                                         ' These are format 1 (PCM), 1 channel, 8000 samples and
                                         ' 16000 bytes a second, and 2 bytes and 16 bits a sample;
                                         ' 4000 bytes at 16000 a second is the quarter second the
                                         ' player waits.
                                         Assert.Equal({1, 1}, {BitConverter.ToInt16(Bytes, 20), BitConverter.ToInt16(Bytes, 22)})
                                         Assert.Equal({8000, 16000}, {BitConverter.ToInt32(Bytes, 24), BitConverter.ToInt32(Bytes, 28)})
                                         Assert.Equal({2, 16}, {BitConverter.ToInt16(Bytes, 32), BitConverter.ToInt16(Bytes, 34)})
                                         Assert.Equal("data", Encoding.ASCII.GetString(Bytes, 36, 4))
                                         Assert.Equal(4000, BitConverter.ToInt32(Bytes, 40))
                                         ' The samples are copied unchanged after the 44-byte
                                         ' header.
                                         Assert.Equal(File.ReadAllBytes(Recording).Take(4000), Bytes.Skip(44))
                                         Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, V.AxWindowsMediaPlayer1.playState)
                                         Assert.True(V.AxWindowsMediaPlayer1.Visible)
                                         ' A quarter of a second, then hidden a second after it stops.
                                         Assert.True(WaitFor(Function() Not V.AxWindowsMediaPlayer1.Visible, 5))

                                         ' With no recording, CreateWavFile returns "" without
                                         ' writing anything, so the player stays hidden and no WAV
                                         ' appears.
                                         File.Delete(Recording)
                                         File.Delete(Wav)
                                         DoubleClick(V.PictureTip_0)
                                         Assert.False(V.AxWindowsMediaPlayer1.Visible)
                                         Assert.False(File.Exists(Wav))
                                     End Sub))
    End Sub

    <Fact>
    Public Sub Spectrum_WritesTheRequestAndStartsTheSpectrumProgram_KeepingTheOptionInTheIni()
        Dim Folder As String = TwelveItems()
        Dim Request As String = Path.Combine(Application.StartupPath, "VB2MATLAB.TXT")
        File.WriteAllBytes(Path.Combine(Folder, RecordingName), New Byte(8191) {})
        File.WriteAllText(Path.Combine(Folder, "LeakBrow.ini"), "[系统参数]" & vbCrLf & "MatLab=安装" & vbCrLf)
        RunUi(Sub()
                  OpenView(Folder, Sub(V)
                                       Assert.True(V.CheckBoxSpectrum.Visible)
                                       Assert.False(V.ComboBoxDelay.Visible)
                                       ' Checking the box shows the delay choice at once and
                                       ' stores 曲线频谱图=是 in the ini.
                                       V.CheckBoxSpectrum.Checked = True
                                       Assert.True(V.ComboBoxDelay.Visible)
                                       Assert.Equal("是", WR_Ini.ReadOneString("系统参数", "曲线频谱图", "", CfgFile))
                                       V.ComboBoxDelay.Text = "200"
                                       ' The request is deleted first so that the next check reads
                                       ' a file the view has just written.
                                       File.Delete(Request)
                                       DoubleClick(V.PictureTip_0)
                                       Assert.Equal("200", WR_Ini.ReadOneString("系统参数", "帧延时mS", "", CfgFile))
                                       ' The folder ends in a backslash because the spectrum
                                       ' program joins the first two lines directly; 8192 bytes
                                       ' are 4096 samples, which is two frames of 2048, printed
                                       ' 200 ms apart.
                                       Assert.Equal({Folder & "\", RecordingName, "123.45 2048 50 512 8000 200"}, File.ReadAllLines(Request))
                                       ' Ignored while the program runs; taken again once TimerMatLab sees it exit.
                                       V.ComboBoxDelay.Text = "500"
                                       ' A second double-click while the spectrum program runs
                                       ' leaves the request as it was.
                                       DoubleClick(V.PictureTip_0)
                                       Assert.EndsWith(" 200", File.ReadAllLines(Request)(2))
                                       ' The double-click is repeated on each poll until one lands
                                       ' after the program has exited and the view writes the new
                                       ' delay.
                                       Assert.True(WaitFor(Function()
                                                               DoubleClick(V.PictureTip_0)
                                                               Return File.ReadAllLines(Request)(2).EndsWith(" 500")
                                                           End Function, 20))
                                   End Sub)
                  ' A freshly opened view restores both the option and the delay of 500 from the
                  ' ini.
                  OpenView(Folder, Sub(V)
                                       Assert.True(V.CheckBoxSpectrum.Checked)
                                       Assert.Equal("500", V.ComboBoxDelay.Text)
                                   End Sub)
              End Sub)
    End Sub

    <Fact>
    Public Sub SaveChart_WritesThePngAndAsksBeforeOverwriting()
        Dim Folder As String = TwelveItems()
        Dim Png As String = Path.Combine(Folder, "A8C0234.png")
        RunUi(Sub() OpenView(Folder, Sub(V)
                                         ' The answer is queued before the click because the
                                         ' message box is modal; OK lets the chart be written.
                                         AnswerMessageBox(DialogResult.OK)
                                         V.ButtonPrint.PerformClick()
                                         ' These are the first four bytes of the PNG signature.
                                         Assert.Equal({&H89, &H50, &H4E, &H47}, File.ReadAllBytes(Png).Take(4).Select(Function(b) CInt(b)))
                                         File.WriteAllText(Png, "kept")
                                         ' Once the file exists, the view asks before overwriting
                                         ' it, and answering No leaves the file untouched.
                                         AnswerMessageBox(DialogResult.No)
                                         V.ButtonPrint.PerformClick()
                                         Assert.Equal("kept", File.ReadAllText(Png))
                                     End Sub))
    End Sub

    <Fact>
    Public Sub Return_ClosesTheViewAndClearsTheSharedRecord()
        RunUi(Sub()
                  Main.CheckBoxInfo.Checked = True
                  WhenShown(Of FormInput)(Sub(F) F.ButtonExit.PerformClick())
                  ' After the dialog is left with Exit, InputOver reads 2 while the view is open.
                  OpenView(TwelveItems(), Sub(V) Assert.Equal(2, InputOver))
                  ' Closing the view through Return clears DetectR and DetectSetV and sets
                  ' InputOver back to 0, so the next record starts from fresh shared state.
                  Assert.Empty(Application.OpenForms.OfType(Of FormViewDetect)())
                  Assert.Null(DetectR)
                  Assert.Null(DetectSetV)
                  Assert.Equal(0, InputOver)
              End Sub)
    End Sub

    <Fact>
    Public Sub ConvertName_DecodesTypeDeviceAndTimeOfDay()
        Dim N As New FileName_Class
        ' The directory and the letter case of the extension do not change the decoded name.
        Assert.Equal("000001_141_0", N.ConvertName("C:\LVR7\1234.bin"))
        Assert.Equal("120000_141_0", N.ConvertName(RecordName))
        ' TimeV holds hour, minute and second as bytes, matching the "120000" at the start of the
        ' name.
        Assert.Equal({CByte(12), CByte(0), CByte(0)}, N.TimeV)
        ' OpenRecord formats this number with "000" to get DetectNo_S.
        Assert.Equal(141, N.DeviceNo)
    End Sub

    <Fact>
    Public Sub DataType_PacksTypeAndIndexAndBack()
        Dim D As New DataType With {.Type = 2, .Index = 5}
        ' Type sits above the low 12 bits and Index fills them: 2 × 4096 + 5 = 8197.
        Assert.Equal(8197, D.ConvertToInt())
        ' 3 × 4096 + 4095 = 16383 splits back into Type 3 and Index 4095, the largest index that
        ' 12 bits hold.
        D.ConvertToDataType(3 * 4096 + 4095)
        Assert.Equal({3, 4095}, {D.Type, D.Index})
    End Sub
End Class
