' Shows one stored detection result as a summary list and a bar chart of up to ten detection items
' at a time. The chart can be paged sideways, an item's recording can be played back, and the
' chart can be saved as an image. Load reads the shared DetectR and DetectSetV records, computes
' average, extremes and optional spread over the items whose ResultStatus is nonzero, and fixes
' the chart's full scale in f_max. It then picks a ten-item window around the largest amplitude,
' and StartP ties chart slots to item indexes for DispTip, the paging buttons and the double-click
' handlers. Exit_Process stops playback and any external process, and clears the shared records
' and the InputOver flag.
Imports System.IO
Imports System.Text
Public Class FormViewDetect

    ''' <summary>
    ''' Index of the detection item drawn in chart slot 0; slot k always shows item StartP + k.
    ''' </summary>
    Dim StartP As Integer
    ''' <summary>
    ''' One past the last item index shown; equals StartP + 10 whenever the result has more than ten
    ''' items, otherwise CheckCount.
    ''' </summary>
    Dim EndP As Integer
    ''' <summary>
    ''' Amplitude that maps to a full-height bar, set once in Load to 300, 500, 1000, 1500 or 2500.
    ''' </summary>
    Dim f_max As Single
    ''' <summary>
    ''' True from a successful play() until TimerPlayOver fires after the player stops; while set,
    ''' Play_DetectWaveFile starts nothing new.
    ''' </summary>
    Dim PlayRun As Boolean = False
    ''' <summary>
    ''' The running spectrum program, if any; non-Nothing blocks a second launch, and TimerMatLab or
    ''' Exit_Process releases it.
    ''' </summary>
    Dim MatlabProcess As System.Diagnostics.Process = Nothing
    ''' <summary>
    ''' Set at the end of Load, so CheckedChanged events raised while Load restores the checkbox do
    ''' not write the INI file back.
    ''' </summary>
    Dim IsFormDisp As Boolean = False
    ''' <summary>
    ''' Tears down everything the form started or borrowed; it may run twice (exit button, then
    ''' Disposed), and the second pass finds each item already cleared.
    ''' </summary>
    Private Sub Exit_Process()
        If PlayRun = True Then
            AxWindowsMediaPlayer1.Ctlcontrols.stop()
            PlayRun = False
        End If
        If Not MatlabProcess Is Nothing Then
            ' The process is killed even after it has been asked to close its window, and the form
            ' does not wait for it to exit. One that has exited, or is exiting, is only released.
            Try
                MatlabProcess.CloseMainWindow()
                MatlabProcess.Kill()
            Catch ex As InvalidOperationException
            Catch ex As System.ComponentModel.Win32Exception
            End Try
            MatlabProcess.Close()
            MatlabProcess = Nothing
        End If
        ' DetectSetV, DetectR and InputOver are shared state outside this form; clearing them here
        ' means the result shown is dropped once the form goes.
        If Not DetectSetV Is Nothing Then DetectSetV = Nothing
        If Not DetectR Is Nothing Then DetectR = Nothing
        InputOver = 0
    End Sub

    ''' <summary>
    ''' Cleanup runs before Close so the player and external process are stopped even if closing is
    ''' delayed.
    ''' </summary>
    Private Sub ButtonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click
        Exit_Process()
        Me.Close()
    End Sub
    '在组框中附加探测结果图
    Private Sub DispTip(ByVal StartIndex As Integer, ByVal CurrentIndex As Integer, ByVal DS As DetectData, ByVal MaxAmpV As Single)
        Dim DispPrc As Single
        Dim kValue As Integer
        Dim ShowColor As Color
        Dim PositionColor As Color
        ' MaxAmpV is f_max, which Load never sets below 300, so the division below cannot be by
        ' zero.
        If MaxAmpV > 0 Then
            DispPrc = DS.AmpV
            ' Only the low three status bits choose the colors; status 0, or any value like 8
            ' whose low bits are zero, falls to Case Else and is drawn red.
            Select Case (DS.ResultStatus And 7)
                Case 1
                    ShowColor = Color.Yellow
                    PositionColor = Color.Olive
                Case 2 To 3
                    ShowColor = Color.Lime
                    PositionColor = Color.Green
                Case 4
                    ShowColor = Color.DarkRed
                    PositionColor = Color.Red
                Case 5
                    ShowColor = Color.Olive
                    PositionColor = Color.Olive
                Case 6 To 7
                    ShowColor = Color.DarkGreen
                    PositionColor = Color.Green
                Case Else
                    ShowColor = Color.Red
                    PositionColor = Color.Red
            End Select
            kValue = CurrentIndex - StartIndex
            If kValue < 0 Then kValue = 0
            ' Bar height in pixels, up to 254; e.g. AmpV 600 with MaxAmpV 1000 gives 152.4, so
            ' CInt makes a 152-pixel bar whose top is at 318 - 152 = 166.
            DispPrc = DispPrc * 254 / MaxAmpV
            ' Amplitudes above full scale are capped; a zero amplitude still gets a 1-pixel bar so
            ' the slot stays visible and double-clickable.
            If DispPrc > 254 Then
                DispPrc = 254
            ElseIf DispPrc = 0 Then
                DispPrc = 1
            End If
            Select Case kValue
                Case 0
                    LabelNo_01.Text = CStr(StartIndex + 1)
                    PictureTip_0.Location = New Point(PictureTip_0.Location.X, CInt(318 - DispPrc))
                    PictureTip_0.Size = New Size(PictureTip_0.Size.Width, CInt(DispPrc))
                    PictureTip_0.Visible = True
                    PictureTip_0.BackColor = ShowColor
                    ' Format with "0%" multiplies by 100, so a ratio of 0.87 shows as "87%".
                    LabelPercent_0.Text = Format(DS.ValidRatio, "0%")
                    LabelPercent_0.ForeColor = PositionColor
                Case 1
                    LabelNO_02.Text = CStr(StartIndex + 2)
                    PictureTip_1.Location = New Point(PictureTip_1.Location.X, CInt(318 - DispPrc))
                    PictureTip_1.Size = New Size(PictureTip_1.Size.Width, CInt(DispPrc))
                    PictureTip_1.Visible = True
                    PictureTip_1.BackColor = ShowColor
                    LabelPercent_1.Text = Format(DS.ValidRatio, "0%")
                    LabelPercent_1.ForeColor = PositionColor
                Case 2
                    LabelNo_03.Text = CStr(StartIndex + 3)
                    PictureTip_2.Location = New Point(PictureTip_2.Location.X, CInt(318 - DispPrc))
                    PictureTip_2.Size = New Size(PictureTip_2.Size.Width, CInt(DispPrc))
                    PictureTip_2.Visible = True
                    PictureTip_2.BackColor = ShowColor
                    LabelPercent_2.Text = Format(DS.ValidRatio, "0%")
                    LabelPercent_2.ForeColor = PositionColor
                Case 3
                    LabelNo_04.Text = CStr(StartIndex + 4)
                    PictureTip_3.Location = New Point(PictureTip_3.Location.X, CInt(318 - DispPrc))
                    PictureTip_3.Size = New Size(PictureTip_3.Size.Width, CInt(DispPrc))
                    PictureTip_3.Visible = True
                    PictureTip_3.BackColor = ShowColor
                    LabelPercent_3.Text = Format(DS.ValidRatio, "0%")
                    LabelPercent_3.ForeColor = PositionColor
                Case 4
                    LabelNo_05.Text = CStr(StartIndex + 5)
                    PictureTip_4.Location = New Point(PictureTip_4.Location.X, CInt(318 - DispPrc))
                    PictureTip_4.Size = New Size(PictureTip_4.Size.Width, CInt(DispPrc))
                    PictureTip_4.Visible = True
                    PictureTip_4.BackColor = ShowColor
                    LabelPercent_4.Text = Format(DS.ValidRatio, "0%")
                    LabelPercent_4.ForeColor = PositionColor
                Case 5
                    LabelNo_06.Text = CStr(StartIndex + 6)
                    PictureTip_5.Location = New Point(PictureTip_5.Location.X, CInt(318 - DispPrc))
                    PictureTip_5.Size = New Size(PictureTip_5.Size.Width, CInt(DispPrc))
                    PictureTip_5.Visible = True
                    PictureTip_5.BackColor = ShowColor
                    LabelPercent_5.Text = Format(DS.ValidRatio, "0%")
                    LabelPercent_5.ForeColor = PositionColor
                Case 6
                    LabelNo_07.Text = CStr(StartIndex + 7)
                    PictureTip_6.Location = New Point(PictureTip_6.Location.X, CInt(318 - DispPrc))
                    PictureTip_6.Size = New Size(PictureTip_6.Size.Width, CInt(DispPrc))
                    PictureTip_6.Visible = True
                    PictureTip_6.BackColor = ShowColor
                    LabelPercent_6.Text = Format(DS.ValidRatio, "0%")
                    LabelPercent_6.ForeColor = PositionColor
                Case 7
                    LabelNo_08.Text = CStr(StartIndex + 8)
                    PictureTip_7.Location = New Point(PictureTip_7.Location.X, CInt(318 - DispPrc))
                    PictureTip_7.Size = New Size(PictureTip_7.Size.Width, CInt(DispPrc))
                    PictureTip_7.Visible = True
                    PictureTip_7.BackColor = ShowColor
                    LabelPercent_7.Text = Format(DS.ValidRatio, "0%")
                    LabelPercent_7.ForeColor = PositionColor
                Case 8
                    LabelNo_09.Text = CStr(StartIndex + 9)
                    PictureTip_8.Location = New Point(PictureTip_8.Location.X, CInt(318 - DispPrc))
                    PictureTip_8.Size = New Size(PictureTip_8.Size.Width, CInt(DispPrc))
                    PictureTip_8.Visible = True
                    PictureTip_8.BackColor = ShowColor
                    LabelPercent_8.Text = Format(DS.ValidRatio, "0%")
                    LabelPercent_8.ForeColor = PositionColor
                Case 9
                    LabelNo_10.Text = CStr(StartIndex + 10)
                    PictureTip_9.Location = New Point(PictureTip_9.Location.X, CInt(318 - DispPrc))
                    PictureTip_9.Size = New Size(PictureTip_9.Size.Width, CInt(DispPrc))
                    PictureTip_9.Visible = True
                    PictureTip_9.BackColor = ShowColor
                    LabelPercent_9.Text = Format(DS.ValidRatio, "0%")
                    LabelPercent_9.ForeColor = PositionColor
            End Select
        End If

    End Sub

    Private Sub FormViewDetect_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Exit_Process()
    End Sub

    ''' <summary>
    ''' Builds the summary list and the first chart window from DetectR, which must already be
    ''' loaded; DetectSetV and DetectR.CheckCount are read without checks.
    ''' </summary>
    Private Sub FormViewDetect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim AmpC As Integer = 0
        Dim AmpMaxD As DetectData
        Dim AmpMinD As DetectData
        Dim DetectD As DetectData
        Dim AmpMaxIndex As Integer = 0
        Dim AmpMinIndex As Integer = 0
        Dim CurrentIndex As Integer
        Dim DK As Integer
        Dim k_value As Integer
        Dim MaxDif As Single = 0
        Dim AvegAmpV As Single = 0
        Dim AmpVVar As Single '方差
        Dim StrTemp As String
        AmpMaxD = New DetectData
        AmpMinD = New DetectData
        Dim ArrInfoStr() As String
        ' InputOver = 1 means another form must finish first; message pumping keeps that form
        ' usable until its code changes InputOver.
        If InputOver = 1 Then
            FormInput.Show()
            While InputOver = 1
                Application.DoEvents()
            End While
        End If
        ' The spectrum option and its delay box are shown only when the INI file marks the
        ' external program as installed; otherwise the checkbox keeps its designer state.
        If WR_Ini.ReadOneString("系统参数", "MatLab", "", CfgFile) = "安装" Then
            CheckBoxSpectrum.Visible = True
            CheckBoxSpectrum.Checked = WR_Ini.ReadOneString("系统参数", CheckBoxSpectrum.Text, "", CfgFile) = "是"
            Set_SpectrumOption(CheckBoxSpectrum.Checked)
            StrTemp = WR_Ini.ReadOneString("系统参数", Replace(LabelDelay.Text, " ", ""), "", CfgFile)
            ' A saved delay that is no longer in the list falls back to the third list entry, so
            ' the combo box needs at least three items.
            If ComboBoxListItemExist(ComboBoxDelay, StrTemp) Then
                ComboBoxDelay.Text = StrTemp
            Else
                ComboBoxDelay.Text = CStr(ComboBoxDelay.Items(2))
            End If

        End If
        StrTemp = "仪器序号：LVR7_" & DetectNo_S
        If FormMain.CheckBoxInfo.Checked And SensorNo <> "" Then
            StrTemp = StrTemp & "    传感器：" & SensorNo
        End If
        ListBox1.Items.Add(StrTemp)

        AmpC = 0
        AmpMaxIndex = 0
        ' Seeds average, maximum and minimum from the first item with nonzero status, so items
        ' with status 0 never enter the statistics.
        For CurrentIndex = 0 To DetectR.CheckCount - 1
            DetectD = DetectR.DetectData(CurrentIndex)
            If DetectD.ResultStatus <> 0 Then
                AvegAmpV = DetectD.AmpV
                AmpMaxD = DetectD
                AmpMinD = DetectD
                AmpMaxIndex = CurrentIndex
                AmpMinIndex = CurrentIndex
                DK = CurrentIndex
                AmpC = AmpC + 1
                Exit For
            End If
        Next
        If AmpC > 0 Then
            ' Strict comparisons keep the earliest index when several items tie for the maximum or
            ' minimum.
            For CurrentIndex = DK + 1 To DetectR.CheckCount - 1
                DetectD = DetectR.DetectData(CurrentIndex)
                If DetectD.ResultStatus <> 0 Then
                    AvegAmpV = AvegAmpV + DetectD.AmpV
                    If DetectD.AmpV > AmpMaxD.AmpV Then
                        AmpMaxD = DetectD
                        AmpMaxIndex = CurrentIndex
                    End If
                    If DetectD.AmpV < AmpMinD.AmpV Then
                        AmpMinD = DetectD
                        AmpMinIndex = CurrentIndex
                    End If
                    AmpC = AmpC + 1
                End If
            Next
            ' Mean over counted items only; e.g. amplitudes 100, 200 and 300 on nonzero items with
            ' one zero-status item give 200.
            AvegAmpV = AvegAmpV / AmpC
            StrTemp = "探测项数：" & DetectR.CheckCount & " 项          幅值平均值：" & Format(AvegAmpV, "0.00") & "mV"
            ListBox1.Items.Add(StrTemp)
        Else
            StrTemp = "探测项数：" & DetectR.CheckCount & " 项"
            ListBox1.Items.Add(StrTemp)
        End If
        StrTemp = "首项探测时间：" & DetectR.FirstDateTime
        ListBox1.Items.Add(StrTemp)
        StrTemp = "末项探测时间：" & DetectR.LastDateTime
        ListBox1.Items.Add(StrTemp)
        StrTemp = "结果存储时间：" & DetectR.SaveDateTime
        ListBox1.Items.Add(StrTemp)
        ' Only the low two bits of DetectTimeIndex pick the DetectTimeConst entry.
        ListBox1.Items.Add("单项探测时长：" & DetectTimeConst(DetectSetV.DetectTimeIndex And 3) & "   取值算法：" & DetectSetV.AmpVAvegMode)

        If DetectR.CZT_FreqWidth > 0 And DetectR.CZT_PointCount > 0 Then
            ListBox1.Items.Add("CZT 频宽：" & DetectR.CZT_FreqWidth & "Hz      CZT 点数：" & DetectR.CZT_PointCount)
        End If
        ' Gain in decibels from the amplifier ratio; a ratio of 100 gives 20 * 2 = 40 dB.
        k_value = CInt(20 * Math.Log10(Get_AmpGainRatio(DetectR.MaxGainIndex)))
        ListBox1.Items.Add("探测频点：" & Format(DetectSetV.FreqValue, "0.00") & "Hz      放大器增益：" & k_value & "dB")

        ' Requiring a positive average keeps the percentages below from dividing by zero.
        If AmpC > 0 And AvegAmpV > 0 Then
            ListBox1.Items.Add("幅值最大点在第 " & Format(AmpMaxIndex + 1, "00") & " 项  幅值：" & Format(AmpMaxD.AmpV, "0.0") & "mV")
            ListBox1.Items.Add("幅值最小点在第 " & Format(AmpMinIndex + 1, "00") & " 项  幅值：" & Format(AmpMinD.AmpV, "0.0") & "mV")

            MaxDif = AmpMaxD.AmpV - AmpMinD.AmpV
            ' Spread relative to the mean; with max 300, min 100 and mean 200 this shows 200 mV
            ' and 100.00%.
            ListBox1.Items.Add("幅值最大差值：" & Format(MaxDif, "0.00") & "mV，是平均值的 " & Format(MaxDif / AvegAmpV, "0.00%"))

            If FormMain.CheckBoxJFC.Checked Then
                AmpVVar = 0
                k_value = 0
                ' Population standard deviation (divided by the count, not count - 1) over the
                ' same nonzero-status items used for the mean.
                For CurrentIndex = 0 To DetectR.CheckCount - 1
                    DetectD = DetectR.DetectData(CurrentIndex)
                    If Not DetectD.ResultStatus = 0 Then
                        MaxDif = DetectD.AmpV - AvegAmpV
                        AmpVVar = AmpVVar + MaxDif * MaxDif
                        k_value = k_value + 1
                    End If
                Next
                If k_value > 0 Then
                    AmpVVar = CSng(Math.Sqrt(AmpVVar / k_value))
                    ListBox1.Items.Add("幅值均方差值：" & Format(AmpVVar, "0.00") & "mV，是平均值的 " & Format(AmpVVar / AvegAmpV, "0.00%"))
                End If
            End If
        End If

        If FormMain.CheckBoxInfo.Checked And InfoStr <> "" Then
            ' Extra information text is stored with CRLF separators and becomes one list line per
            ' part.
            ArrInfoStr = Microsoft.VisualBasic.Split(InfoStr, vbCrLf)
            For CurrentIndex = 0 To ArrInfoStr.Length - 1
                ListBox1.Items.Add(ArrInfoStr(CurrentIndex))
            Next
        End If
        ' With no counted items the scale stays at 300 with step 12; otherwise the next bracket
        ' above the largest amplitude is used.
        MaxDif = 300 '调节左侧坐标
        k_value = 12
        If AmpC > 0 Then
            ' E.g. a maximum of 720 mV selects full scale 1000 and 40, so the axis labels become
            ' 0%, 10%, 20%, 30% and 40%.
            MaxDif = AmpMaxD.AmpV
            If MaxDif < 300 Then
                MaxDif = 300
                k_value = 12
            ElseIf MaxDif < 500 Then
                MaxDif = 500
                k_value = 20
            ElseIf MaxDif < 1000 Then
                MaxDif = 1000
                k_value = 40
            ElseIf MaxDif < 1500 Then
                MaxDif = 1500
                k_value = 60
            Else
                MaxDif = 2500
                k_value = 100
            End If
        End If
        f_max = MaxDif
        ' The axis value is split into four equal steps for the five labels; 12, 20, 40, 60 and
        ' 100 give steps of 3, 5, 10, 15 and 25.
        k_value = CInt(k_value / 4)
        AmpC = 0
        LabelZB_0.Text = AmpC & "%"
        AmpC = AmpC + k_value
        LabelZB_1.Text = AmpC & "%"
        AmpC = AmpC + k_value
        LabelZB_2.Text = AmpC & "%"
        AmpC = AmpC + k_value
        LabelZB_3.Text = AmpC & "%"
        AmpC = AmpC + k_value
        LabelZB_4.Text = AmpC & "%"

        '如果是多个探测结果，尽量包括所有探测项中幅值最大的结果
        StartP = 0
        EndP = DetectR.CheckCount
        ' Centers the window five slots left of the largest amplitude, clamped to the item range;
        ' with 25 items and the maximum at 22, StartP 17 would overrun, so it becomes 15 and EndP
        ' 25.
        If EndP > 10 Then
            StartP = AmpMaxIndex - 5
            If StartP < 0 Then
                StartP = 0
            ElseIf (StartP + 10) > EndP Then
                StartP = EndP - 10
            End If
            EndP = StartP + 10
        End If
        For CurrentIndex = StartP To EndP - 1
            DispTip(StartP, CurrentIndex, DetectR.DetectData(CurrentIndex), f_max)
        Next
        ' Each paging button is enabled only while there are items beyond that edge, which keeps
        ' the one-step moves below inside 0 to CheckCount.
        ButtonLeft.Enabled = (StartP > 0)
        ButtonRight.Enabled = (EndP < DetectR.CheckCount)
        IsFormDisp = True

    End Sub

    ''' <summary>
    ''' Moves the window one item left and redraws all ten slots; DispTip overwrites every slot, so
    ''' no bar needs clearing.
    ''' </summary>
    Private Sub ButtonLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLeft.Click
        Dim Currentindex As Integer
        StartP = StartP - 1
        EndP = StartP + 10
        For Currentindex = StartP To EndP - 1
            DispTip(StartP, Currentindex, DetectR.DetectData(Currentindex), f_max)
        Next
        ButtonLeft.Enabled = (StartP > 0)
        ButtonRight.Enabled = (EndP < DetectR.CheckCount)
    End Sub

    ''' <summary>
    ''' Mirror of ButtonLeft: moves the window one item right, recomputing StartP from the new EndP.
    ''' </summary>
    Private Sub ButtonRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRight.Click
        Dim Currentindex As Integer
        EndP = EndP + 1
        StartP = EndP - 10
        For Currentindex = StartP To EndP - 1
            DispTip(StartP, Currentindex, DetectR.DetectData(Currentindex), f_max)
        Next
        ButtonLeft.Enabled = (StartP > 0)
        ButtonRight.Enabled = (EndP < DetectR.CheckCount)
    End Sub
    ''' <summary>
    ''' Hands one BIN file to the external program through VB2MATLAB.TXT in the startup folder, then
    ''' launches it; only one instance is tracked, so a launch while one runs is silently skipped.
    ''' </summary>
    Private Sub Run_MatLab_Process(ByRef F_path As String, ByRef F_name As String, ByRef cFreq As Single, ByVal DyInmS As Integer)
        Dim S As String
        Dim MatlabOPFile As String
        Dim VB2MATLAB As StreamWriter = Nothing
        If Not MatlabProcess Is Nothing Then
            Exit Sub
        End If
        MatlabOPFile = Application.StartupPath & "\VB2MATLAB.TXT"
        ' The program is started only after the parameter file is closed, so it reads complete
        ' contents.
        VB2MATLAB = New StreamWriter(MatlabOPFile, False, System.Text.Encoding.ASCII)
        ' Guarantees a trailing backslash; since F_path is ByRef, a caller passing a variable sees
        ' the appended character.
        If Mid(F_path, Len(F_path), 1) <> "\" Then
            F_path = F_path & "\"
        End If
        VB2MATLAB.WriteLine(F_path)
        VB2MATLAB.WriteLine(F_name)
        ' Third line: the detection frequency with two decimals, four fixed values, and the delay
        ' in milliseconds, separated by spaces.
        S = Format(cFreq, "0.00") & " 2048 50 512 8000 " & DyInmS
        VB2MATLAB.WriteLine(S)
        VB2MATLAB.Close()

        MatlabProcess = New System.Diagnostics.Process
        ' Started by bare file name, so it is found relative to the current working directory or
        ' the search path.
        MatlabProcess.StartInfo.FileName = "PE_LVR_DataProcFile.Exe"
        MatlabProcess.Start()
        ' Polls once a second, so that MatlabProcess is released after the process exits.
        TimerMatLab.Enabled = True

    End Sub
    ''' <summary>
    ''' Double-click action for item Index: ignored while audio plays, for indexes at or past
    ''' CheckCount, or when the item has no wave file name.
    ''' </summary>
    Private Sub Play_DetectWaveFile(ByVal Index As Integer)
        Dim DetectD As DetectData
        Dim Temp_FN As String
        Dim WavFN As String
        If (Not PlayRun) And Index < DetectR.CheckCount Then
            DetectD = DetectR.DetectData(Index)
            Temp_FN = DetectD.WaveFileName
            If Temp_FN <> "" Then
                ' With the spectrum option on, the delay choice is saved first and the BIN file
                ' goes to the external program instead of the player.
                If CheckBoxSpectrum.Checked Then
                    WR_Ini.WriteOneString("系统参数", Replace(LabelDelay.Text, " ", ""), ComboBoxDelay.Text, CfgFile)
                    Run_MatLab_Process(FormMain.Label_View.Text & "\", Temp_FN & "_" & DetectNo_S & "_3.BIN", _
                    DetectSetV.FreqValue, CInt(Val(ComboBoxDelay.Text)))

                Else
                    ' Otherwise the same BIN file is converted to a WAV; an empty name back from
                    ' CreateWavFile means nothing is played.
                    Temp_FN = FormMain.Label_View.Text & "\" & Temp_FN & "_" & DetectNo_S & "_3.BIN"
                    WavFN = CreateWavFile(Temp_FN, True, 3)
                    If WavFN <> "" Then
                        AxWindowsMediaPlayer1.URL = WavFN
                        Try
                            AxWindowsMediaPlayer1.Visible = True
                            AxWindowsMediaPlayer1.Ctlcontrols.play()
                            ' PlayRun is set only after play() returns, so a failure leaves the
                            ' form ready for another try.
                            PlayRun = True
                        Catch ex As Exception
                            MsgBox("播放出现错误：" & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "录音回放")
                            AxWindowsMediaPlayer1.Visible = False
                            PlayRun = False
                        End Try
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub PictureTip_0_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureTip_0.DoubleClick
        ' Each bar maps to its item by adding its slot number to StartP, so the same bar plays
        ' different items after paging.
        Play_DetectWaveFile(StartP)
    End Sub

    Private Sub PictureTip_1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureTip_1.DoubleClick
        Play_DetectWaveFile(StartP + 1)
    End Sub

    Private Sub PictureTip_2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureTip_2.DoubleClick
        Play_DetectWaveFile(StartP + 2)
    End Sub

    Private Sub PictureTip_3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureTip_3.DoubleClick
        Play_DetectWaveFile(StartP + 3)
    End Sub

    Private Sub PictureTip_4_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureTip_4.DoubleClick
        Play_DetectWaveFile(StartP + 4)
    End Sub

    Private Sub PictureTip_5_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureTip_5.DoubleClick
        Play_DetectWaveFile(StartP + 5)
    End Sub

    Private Sub PictureTip_6_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureTip_6.DoubleClick
        Play_DetectWaveFile(StartP + 6)
    End Sub

    Private Sub PictureTip_7_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureTip_7.DoubleClick
        Play_DetectWaveFile(StartP + 7)
    End Sub

    Private Sub PictureTip_8_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureTip_8.DoubleClick
        Play_DetectWaveFile(StartP + 8)
    End Sub

    Private Sub PictureTip_9_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureTip_9.DoubleClick
        Play_DetectWaveFile(StartP + 9)
    End Sub

    Private Sub AxWindowsMediaPlayer1_PlayStateChange(ByVal sender As Object, ByVal e As AxWMPLib._WMPOCXEvents_PlayStateChangeEvent) Handles AxWindowsMediaPlayer1.PlayStateChange
        ' Only the stopped state matters; the one-second timer, not this event, clears PlayRun and
        ' hides the player.
        If AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsStopped Then
            TimerPlayOver.Interval = 1000
            TimerPlayOver.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' One-shot: disables itself after hiding the player, so playback can start again about a
    ''' second after it stops.
    ''' </summary>
    Private Sub TimerPlayOver_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerPlayOver.Tick
        AxWindowsMediaPlayer1.Visible = False
        PlayRun = False
        TimerPlayOver.Enabled = False
    End Sub

    Private Sub TimerMatLab_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerMatLab.Tick
        If MatlabProcess Is Nothing Then
            TimerMatLab.Enabled = False
        Else
            ' Refresh before HasExited so the check reflects the process's current state; on exit
            ' the handle is released and a new launch is allowed.
            MatlabProcess.Refresh()
            If MatlabProcess.HasExited Then
                MatlabProcess.Close()
                MatlabProcess = Nothing
                TimerMatLab.Enabled = False
            End If
        End If
    End Sub
    Private Sub Set_SpectrumOption(ByVal BL As Boolean)
        If BL Then
            LabelDelay.Visible = True
            ComboBoxDelay.Visible = True
        Else
            LabelDelay.Visible = False
            ComboBoxDelay.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Persists the checkbox as the yes/no value under its own caption and shows or hides the delay
    ''' controls, but only after Load has finished.
    ''' </summary>
    Private Sub CheckBoxSpectrum_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxSpectrum.CheckedChanged
        If IsFormDisp Then
            WR_Ini.WriteOneString("系统参数", CheckBoxSpectrum.Text, CStr(IIf(CheckBoxSpectrum.Checked, "是", "否")), CfgFile)
            Set_SpectrumOption(CheckBoxSpectrum.Checked)
        End If

    End Sub

    ''' <summary>
    ''' Saves the chart group box as a PNG named after fName up to its first dot, in sPath; fName
    ''' "A.B.BIN" becomes "A.png".
    ''' </summary>
    Public Sub SaveGroupBoxPictureScreen(ByRef sPath As String, ByVal fName As String)
        Dim ScreenBM As New Bitmap(GroupBoxPicture.Size.Width, GroupBoxPicture.Size.Height)
        Dim g As Graphics = Graphics.FromImage(ScreenBM)
        Dim FileFullPath As String
        Dim index As Integer = InStr(1, fName, ".")
        Dim Msg As String
        If index > 0 Then
            FileFullPath = Mid(fName, 1, index - 1) & ".png"
        Else
            FileFullPath = fName & ".png"
        End If
        FileFullPath = Path.Combine(sPath, FileFullPath)
        ' Answering No to the overwrite prompt leaves the existing file and frees the bitmap and
        ' graphics before returning.
        If File.Exists(FileFullPath) Then
            If MsgBox("图表图片已存在，是否要重新保存？", MsgBoxStyle.YesNo, ButtonPrint.Text) = MsgBoxResult.No Then
                g.Dispose()
                ScreenBM.Dispose()
                Exit Sub
            End If
        End If
        g.CompositingQuality = Drawing2D.CompositingQuality.HighSpeed
        ' Copies pixels from the screen at the form's position plus the group box offset and fixed
        ' margins, so the chart must be visible and uncovered at that moment.
        g.CopyFromScreen(Location.X + GroupBoxPicture.Location.X + 8, Location.Y + GroupBoxPicture.Location.Y + 34, 0, 0, New Size(GroupBoxPicture.Size.Width, GroupBoxPicture.Size.Height))

        ' Save errors are reported in a message box instead of propagating, and the bitmap is
        ' freed on both outcomes.
        Try
            ScreenBM.Save(FileFullPath)
            Msg = "图表图片保存成功！"
            MsgBox(Msg, MsgBoxStyle.OkOnly, ButtonPrint.Text)
        Catch myException As Exception
            Msg = "图表图片保存失败 " + myException.Message
            MsgBox(Msg, MsgBoxStyle.OkOnly, ButtonPrint.Text)
        End Try
        g.Dispose()
        ScreenBM.Dispose()
    End Sub

    ''' <summary>
    ''' Saves the chart next to the viewed data, named after the current result file.
    ''' </summary>
    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click
        SaveGroupBoxPictureScreen(FormMain.Label_View.Text, CurrentFileName)
    End Sub
End Class
